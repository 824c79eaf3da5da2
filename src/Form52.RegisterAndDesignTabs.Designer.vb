Partial Class Form52
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form52))
        '
        'CPBox
        '
        resources.ApplyResources(Me.CPBox, "CPBox")
        Me.CPBox.FormattingEnabled = True
        Me.CPBox.Items.AddRange(New Object() {resources.GetString("CPBox.Items"), resources.GetString("CPBox.Items1"), resources.GetString("CPBox.Items2"), resources.GetString("CPBox.Items3"), resources.GetString("CPBox.Items4"), resources.GetString("CPBox.Items5"), resources.GetString("CPBox.Items6"), resources.GetString("CPBox.Items7")})
        Me.CPBox.Name = "CPBox"
        Me.ToolTip1.SetToolTip(Me.CPBox, resources.GetString("CPBox.ToolTip"))
        '
        'PowerGroupBox
        '
        Me.PowerGroupBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PowerGroupBox.Controls.Add(Me.PDPLLBox)
        Me.PowerGroupBox.Controls.Add(Me.TEMPOBox)
        Me.PowerGroupBox.Controls.Add(Me.PDALLBox)
        Me.PowerGroupBox.Controls.Add(Me.PORBox)
        resources.ApplyResources(Me.PowerGroupBox, "PowerGroupBox")
        Me.PowerGroupBox.ForeColor = System.Drawing.Color.Maroon
        Me.PowerGroupBox.Name = "PowerGroupBox"
        Me.PowerGroupBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PowerGroupBox, resources.GetString("PowerGroupBox.ToolTip"))
        Me.ToolTipCP.SetToolTip(Me.PowerGroupBox, resources.GetString("PowerGroupBox.ToolTip1"))
        '
        'PDPLLBox
        '
        resources.ApplyResources(Me.PDPLLBox, "PDPLLBox")
        Me.PDPLLBox.BackColor = System.Drawing.Color.Transparent
        Me.PDPLLBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PDPLLBox.Name = "PDPLLBox"
        Me.ToolTipCP.SetToolTip(Me.PDPLLBox, resources.GetString("PDPLLBox.ToolTip"))
        Me.ToolTip1.SetToolTip(Me.PDPLLBox, resources.GetString("PDPLLBox.ToolTip1"))
        Me.PDPLLBox.UseVisualStyleBackColor = False
        '
        'TEMPOBox
        '
        resources.ApplyResources(Me.TEMPOBox, "TEMPOBox")
        Me.TEMPOBox.BackColor = System.Drawing.Color.Transparent
        Me.TEMPOBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TEMPOBox.Name = "TEMPOBox"
        Me.ToolTipCP.SetToolTip(Me.TEMPOBox, resources.GetString("TEMPOBox.ToolTip"))
        Me.ToolTip1.SetToolTip(Me.TEMPOBox, resources.GetString("TEMPOBox.ToolTip1"))
        Me.TEMPOBox.UseVisualStyleBackColor = False
        '
        'PDALLBox
        '
        resources.ApplyResources(Me.PDALLBox, "PDALLBox")
        Me.PDALLBox.BackColor = System.Drawing.Color.Transparent
        Me.PDALLBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PDALLBox.Name = "PDALLBox"
        Me.ToolTipCP.SetToolTip(Me.PDALLBox, resources.GetString("PDALLBox.ToolTip"))
        Me.ToolTip1.SetToolTip(Me.PDALLBox, resources.GetString("PDALLBox.ToolTip1"))
        Me.PDALLBox.UseVisualStyleBackColor = False
        '
        'PORBox
        '
        resources.ApplyResources(Me.PORBox, "PORBox")
        Me.PORBox.BackColor = System.Drawing.Color.Transparent
        Me.PORBox.ForeColor = System.Drawing.Color.Red
        Me.PORBox.Name = "PORBox"
        Me.ToolTip1.SetToolTip(Me.PORBox, resources.GetString("PORBox.ToolTip"))
        Me.PORBox.UseVisualStyleBackColor = False
        '
        'RTextBox
        '
        resources.ApplyResources(Me.RTextBox, "RTextBox")
        Me.RTextBox.Name = "RTextBox"
        Me.ToolTip1.SetToolTip(Me.RTextBox, resources.GetString("RTextBox.ToolTip"))
        '
        'NTextBox
        '
        resources.ApplyResources(Me.NTextBox, "NTextBox")
        Me.NTextBox.Name = "NTextBox"
        Me.ToolTip1.SetToolTip(Me.NTextBox, resources.GetString("NTextBox.ToolTip"))
        '
        'VCOTextBox
        '
        Me.VCOTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.VCOTextBox.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.VCOTextBox, "VCOTextBox")
        Me.VCOTextBox.Name = "VCOTextBox"
        Me.VCOTextBox.ReadOnly = True
        Me.VCOTextBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.VCOTextBox, resources.GetString("VCOTextBox.ToolTip"))
        '
        'RefTextBox
        '
        resources.ApplyResources(Me.RefTextBox, "RefTextBox")
        Me.RefTextBox.Name = "RefTextBox"
        Me.ToolTip1.SetToolTip(Me.RefTextBox, resources.GetString("RefTextBox.ToolTip"))
        '
        'GroupBox14
        '
        Me.GroupBox14.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox14.Controls.Add(Me.FILTVBox)
        Me.GroupBox14.Controls.Add(Me.PDVCOPKBox)
        resources.ApplyResources(Me.GroupBox14, "GroupBox14")
        Me.GroupBox14.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox14, resources.GetString("GroupBox14.ToolTip"))
        '
        'FILTVBox
        '
        resources.ApplyResources(Me.FILTVBox, "FILTVBox")
        Me.FILTVBox.BackColor = System.Drawing.Color.Transparent
        Me.FILTVBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FILTVBox.Name = "FILTVBox"
        Me.ToolTip1.SetToolTip(Me.FILTVBox, resources.GetString("FILTVBox.ToolTip"))
        Me.FILTVBox.UseVisualStyleBackColor = False
        '
        'PDVCOPKBox
        '
        resources.ApplyResources(Me.PDVCOPKBox, "PDVCOPKBox")
        Me.PDVCOPKBox.BackColor = System.Drawing.Color.Transparent
        Me.PDVCOPKBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PDVCOPKBox.Name = "PDVCOPKBox"
        Me.ToolTip1.SetToolTip(Me.PDVCOPKBox, resources.GetString("PDVCOPKBox.ToolTip"))
        Me.PDVCOPKBox.UseVisualStyleBackColor = False
        '
        'RefGroupBox
        '
        Me.RefGroupBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RefGroupBox.Controls.Add(Me.PDREFPKBox)
        Me.RefGroupBox.Controls.Add(Me.FILTRBox)
        Me.RefGroupBox.Controls.Add(Me.BSTBox)
        resources.ApplyResources(Me.RefGroupBox, "RefGroupBox")
        Me.RefGroupBox.ForeColor = System.Drawing.Color.Maroon
        Me.RefGroupBox.Name = "RefGroupBox"
        Me.RefGroupBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.RefGroupBox, resources.GetString("RefGroupBox.ToolTip"))
        '
        'PDREFPKBox
        '
        resources.ApplyResources(Me.PDREFPKBox, "PDREFPKBox")
        Me.PDREFPKBox.BackColor = System.Drawing.Color.Transparent
        Me.PDREFPKBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PDREFPKBox.Name = "PDREFPKBox"
        Me.ToolTip1.SetToolTip(Me.PDREFPKBox, resources.GetString("PDREFPKBox.ToolTip"))
        Me.PDREFPKBox.UseVisualStyleBackColor = False
        '
        'FILTRBox
        '
        resources.ApplyResources(Me.FILTRBox, "FILTRBox")
        Me.FILTRBox.BackColor = System.Drawing.Color.Transparent
        Me.FILTRBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FILTRBox.Name = "FILTRBox"
        Me.ToolTip1.SetToolTip(Me.FILTRBox, resources.GetString("FILTRBox.ToolTip"))
        Me.FILTRBox.UseVisualStyleBackColor = False
        '
        'BSTBox
        '
        resources.ApplyResources(Me.BSTBox, "BSTBox")
        Me.BSTBox.BackColor = System.Drawing.Color.Transparent
        Me.BSTBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BSTBox.Name = "BSTBox"
        Me.ToolTip1.SetToolTip(Me.BSTBox, resources.GetString("BSTBox.ToolTip"))
        Me.BSTBox.UseVisualStyleBackColor = False
        '
        'StatusGroupBox
        '
        Me.StatusGroupBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StatusGroupBox.Controls.Add(Me.stat0Box)
        Me.StatusGroupBox.Controls.Add(Me.stat4Box)
        Me.StatusGroupBox.Controls.Add(Me.stat1Box)
        Me.StatusGroupBox.Controls.Add(Me.stat5Box)
        Me.StatusGroupBox.Controls.Add(Me.stat6Box)
        Me.StatusGroupBox.Controls.Add(Me.x6Box)
        Me.StatusGroupBox.Controls.Add(Me.x4Box)
        Me.StatusGroupBox.Controls.Add(Me.x0Box)
        Me.StatusGroupBox.Controls.Add(Me.x3Box)
        Me.StatusGroupBox.Controls.Add(Me.x1Box)
        Me.StatusGroupBox.Controls.Add(Me.x5Box)
        Me.StatusGroupBox.Controls.Add(Me.stat2Box)
        Me.StatusGroupBox.Controls.Add(Me.x2Box)
        Me.StatusGroupBox.Controls.Add(Me.stat3Box)
        Me.StatusGroupBox.Controls.Add(Me.x7Box)
        resources.ApplyResources(Me.StatusGroupBox, "StatusGroupBox")
        Me.StatusGroupBox.ForeColor = System.Drawing.Color.Maroon
        Me.StatusGroupBox.Name = "StatusGroupBox"
        Me.StatusGroupBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.StatusGroupBox, resources.GetString("StatusGroupBox.ToolTip"))
        '
        'stat0Box
        '
        Me.stat0Box.AutoCheck = False
        resources.ApplyResources(Me.stat0Box, "stat0Box")
        Me.stat0Box.BackColor = System.Drawing.Color.Transparent
        Me.stat0Box.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stat0Box.Name = "stat0Box"
        Me.stat0Box.TabStop = False
        Me.ToolTip1.SetToolTip(Me.stat0Box, resources.GetString("stat0Box.ToolTip"))
        Me.stat0Box.UseVisualStyleBackColor = False
        '
        'stat4Box
        '
        Me.stat4Box.AutoCheck = False
        resources.ApplyResources(Me.stat4Box, "stat4Box")
        Me.stat4Box.BackColor = System.Drawing.Color.Transparent
        Me.stat4Box.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stat4Box.Name = "stat4Box"
        Me.stat4Box.TabStop = False
        Me.ToolTip1.SetToolTip(Me.stat4Box, resources.GetString("stat4Box.ToolTip"))
        Me.stat4Box.UseVisualStyleBackColor = False
        '
        'stat1Box
        '
        Me.stat1Box.AutoCheck = False
        resources.ApplyResources(Me.stat1Box, "stat1Box")
        Me.stat1Box.BackColor = System.Drawing.Color.Transparent
        Me.stat1Box.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stat1Box.Name = "stat1Box"
        Me.stat1Box.TabStop = False
        Me.ToolTip1.SetToolTip(Me.stat1Box, resources.GetString("stat1Box.ToolTip"))
        Me.stat1Box.UseVisualStyleBackColor = False
        '
        'stat5Box
        '
        Me.stat5Box.AutoCheck = False
        resources.ApplyResources(Me.stat5Box, "stat5Box")
        Me.stat5Box.BackColor = System.Drawing.Color.Transparent
        Me.stat5Box.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stat5Box.Name = "stat5Box"
        Me.stat5Box.TabStop = False
        Me.ToolTip1.SetToolTip(Me.stat5Box, resources.GetString("stat5Box.ToolTip"))
        Me.stat5Box.UseVisualStyleBackColor = False
        '
        'stat6Box
        '
        Me.stat6Box.AutoCheck = False
        resources.ApplyResources(Me.stat6Box, "stat6Box")
        Me.stat6Box.BackColor = System.Drawing.Color.Transparent
        Me.stat6Box.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stat6Box.Name = "stat6Box"
        Me.stat6Box.TabStop = False
        Me.ToolTip1.SetToolTip(Me.stat6Box, resources.GetString("stat6Box.ToolTip"))
        Me.stat6Box.UseVisualStyleBackColor = False
        '
        'x6Box
        '
        resources.ApplyResources(Me.x6Box, "x6Box")
        Me.x6Box.BackColor = System.Drawing.Color.Transparent
        Me.x6Box.ForeColor = System.Drawing.SystemColors.ControlText
        Me.x6Box.Name = "x6Box"
        Me.ToolTip1.SetToolTip(Me.x6Box, resources.GetString("x6Box.ToolTip"))
        Me.x6Box.UseVisualStyleBackColor = False
        '
        'x4Box
        '
        resources.ApplyResources(Me.x4Box, "x4Box")
        Me.x4Box.BackColor = System.Drawing.Color.Transparent
        Me.x4Box.ForeColor = System.Drawing.SystemColors.ControlText
        Me.x4Box.Name = "x4Box"
        Me.ToolTip1.SetToolTip(Me.x4Box, resources.GetString("x4Box.ToolTip"))
        Me.x4Box.UseVisualStyleBackColor = False
        '
        'x0Box
        '
        resources.ApplyResources(Me.x0Box, "x0Box")
        Me.x0Box.BackColor = System.Drawing.Color.Transparent
        Me.x0Box.ForeColor = System.Drawing.SystemColors.ControlText
        Me.x0Box.Name = "x0Box"
        Me.ToolTip1.SetToolTip(Me.x0Box, resources.GetString("x0Box.ToolTip"))
        Me.x0Box.UseVisualStyleBackColor = False
        '
        'x3Box
        '
        resources.ApplyResources(Me.x3Box, "x3Box")
        Me.x3Box.BackColor = System.Drawing.Color.Transparent
        Me.x3Box.ForeColor = System.Drawing.SystemColors.ControlText
        Me.x3Box.Name = "x3Box"
        Me.ToolTip1.SetToolTip(Me.x3Box, resources.GetString("x3Box.ToolTip"))
        Me.x3Box.UseVisualStyleBackColor = False
        '
        'x1Box
        '
        resources.ApplyResources(Me.x1Box, "x1Box")
        Me.x1Box.BackColor = System.Drawing.Color.Transparent
        Me.x1Box.ForeColor = System.Drawing.SystemColors.ControlText
        Me.x1Box.Name = "x1Box"
        Me.ToolTip1.SetToolTip(Me.x1Box, resources.GetString("x1Box.ToolTip"))
        Me.x1Box.UseVisualStyleBackColor = False
        '
        'x5Box
        '
        resources.ApplyResources(Me.x5Box, "x5Box")
        Me.x5Box.BackColor = System.Drawing.Color.Transparent
        Me.x5Box.ForeColor = System.Drawing.SystemColors.ControlText
        Me.x5Box.Name = "x5Box"
        Me.ToolTip1.SetToolTip(Me.x5Box, resources.GetString("x5Box.ToolTip"))
        Me.x5Box.UseVisualStyleBackColor = False
        '
        'stat2Box
        '
        Me.stat2Box.AutoCheck = False
        resources.ApplyResources(Me.stat2Box, "stat2Box")
        Me.stat2Box.BackColor = System.Drawing.Color.Transparent
        Me.stat2Box.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stat2Box.Name = "stat2Box"
        Me.stat2Box.TabStop = False
        Me.ToolTip1.SetToolTip(Me.stat2Box, resources.GetString("stat2Box.ToolTip"))
        Me.stat2Box.UseVisualStyleBackColor = False
        '
        'x2Box
        '
        resources.ApplyResources(Me.x2Box, "x2Box")
        Me.x2Box.BackColor = System.Drawing.Color.Transparent
        Me.x2Box.ForeColor = System.Drawing.SystemColors.ControlText
        Me.x2Box.Name = "x2Box"
        Me.ToolTip1.SetToolTip(Me.x2Box, resources.GetString("x2Box.ToolTip"))
        Me.x2Box.UseVisualStyleBackColor = False
        '
        'stat3Box
        '
        Me.stat3Box.AutoCheck = False
        resources.ApplyResources(Me.stat3Box, "stat3Box")
        Me.stat3Box.BackColor = System.Drawing.Color.Transparent
        Me.stat3Box.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stat3Box.Name = "stat3Box"
        Me.stat3Box.TabStop = False
        Me.ToolTip1.SetToolTip(Me.stat3Box, resources.GetString("stat3Box.ToolTip"))
        Me.stat3Box.UseVisualStyleBackColor = False
        '
        'x7Box
        '
        resources.ApplyResources(Me.x7Box, "x7Box")
        Me.x7Box.BackColor = System.Drawing.Color.Transparent
        Me.x7Box.ForeColor = System.Drawing.SystemColors.ControlText
        Me.x7Box.Name = "x7Box"
        Me.x7Box.TabStop = False
        Me.ToolTip1.SetToolTip(Me.x7Box, resources.GetString("x7Box.ToolTip"))
        Me.x7Box.UseVisualStyleBackColor = False
        '
        'RegisterTabPage
        '
        Me.RegisterTabPage.BackColor = System.Drawing.SystemColors.Window
        Me.RegisterTabPage.Controls.Add(Me.TextBox3)
        Me.RegisterTabPage.Controls.Add(Me.PartBox)
        Me.RegisterTabPage.Controls.Add(Me.RegPanel2)
        Me.RegisterTabPage.Controls.Add(Me.ODRegPanel)
        Me.RegisterTabPage.Controls.Add(Me.RegPanel1)
        Me.RegisterTabPage.Controls.Add(Me.Label14)
        Me.RegisterTabPage.Controls.Add(Me.WrAllButton)
        Me.RegisterTabPage.Controls.Add(Me.HexDecGroupBox)
        Me.RegisterTabPage.Controls.Add(Me.RdAllButton)
        resources.ApplyResources(Me.RegisterTabPage, "RegisterTabPage")
        Me.RegisterTabPage.Name = "RegisterTabPage"
        '
        'TextBox3
        '
        Me.TextBox3.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TextBox3, "TextBox3")
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.TabStop = False
        '
        'PartBox
        '
        Me.PartBox.BackColor = System.Drawing.SystemColors.Control
        Me.PartBox.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.PartBox, "PartBox")
        Me.PartBox.Name = "PartBox"
        Me.PartBox.ReadOnly = True
        Me.PartBox.TabStop = False
        '
        'RegPanel2
        '
        Me.RegPanel2.BackColor = System.Drawing.SystemColors.Window
        Me.RegPanel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.RegPanel2, "RegPanel2")
        Me.RegPanel2.Name = "RegPanel2"
        '
        'ODRegPanel
        '
        resources.ApplyResources(Me.ODRegPanel, "ODRegPanel")
        Me.ODRegPanel.BackColor = System.Drawing.SystemColors.Window
        Me.ODRegPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ODRegPanel.Name = "ODRegPanel"
        '
        'RegPanel1
        '
        Me.RegPanel1.BackColor = System.Drawing.SystemColors.Window
        Me.RegPanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RegPanel1.Controls.Add(Me.ValBox)
        Me.RegPanel1.Controls.Add(Me.REGBox)
        Me.RegPanel1.Controls.Add(Me.Wr01Button)
        Me.RegPanel1.Controls.Add(Me.h01Box)
        Me.RegPanel1.Controls.Add(Me.Rd01Button)
        Me.RegPanel1.Controls.Add(Me.TBR01)
        Me.RegPanel1.Controls.Add(Me.Rd00Button)
        Me.RegPanel1.Controls.Add(Me.h00Box)
        Me.RegPanel1.Controls.Add(Me.TBR00)
        Me.RegPanel1.Controls.Add(Me.BB016)
        Me.RegPanel1.Controls.Add(Me.BB017)
        Me.RegPanel1.Controls.Add(Me.BB014)
        Me.RegPanel1.Controls.Add(Me.BB015)
        Me.RegPanel1.Controls.Add(Me.BB012)
        Me.RegPanel1.Controls.Add(Me.BB013)
        Me.RegPanel1.Controls.Add(Me.BB010)
        Me.RegPanel1.Controls.Add(Me.BB011)
        Me.RegPanel1.Controls.Add(Me.BB006)
        Me.RegPanel1.Controls.Add(Me.BB007)
        Me.RegPanel1.Controls.Add(Me.BB004)
        Me.RegPanel1.Controls.Add(Me.BB005)
        Me.RegPanel1.Controls.Add(Me.BB002)
        Me.RegPanel1.Controls.Add(Me.BB003)
        Me.RegPanel1.Controls.Add(Me.BB000)
        Me.RegPanel1.Controls.Add(Me.BB001)
        Me.RegPanel1.Controls.Add(Me.TextBox13)
        Me.RegPanel1.Controls.Add(Me.TextBox14)
        Me.RegPanel1.Controls.Add(Me.TextBox16)
        Me.RegPanel1.Controls.Add(Me.TextBox18)
        Me.RegPanel1.Controls.Add(Me.TextBox20)
        Me.RegPanel1.Controls.Add(Me.TextBox22)
        Me.RegPanel1.Controls.Add(Me.TextBox24)
        Me.RegPanel1.Controls.Add(Me.TextBox26)
        resources.ApplyResources(Me.RegPanel1, "RegPanel1")
        Me.RegPanel1.Name = "RegPanel1"
        '
        'ValBox
        '
        Me.ValBox.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.ValBox, "ValBox")
        Me.ValBox.Name = "ValBox"
        Me.ValBox.ReadOnly = True
        Me.ValBox.TabStop = False
        '
        'REGBox
        '
        Me.REGBox.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.REGBox, "REGBox")
        Me.REGBox.Name = "REGBox"
        Me.REGBox.ReadOnly = True
        Me.REGBox.TabStop = False
        '
        'Wr01Button
        '
        resources.ApplyResources(Me.Wr01Button, "Wr01Button")
        Me.Wr01Button.Name = "Wr01Button"
        Me.Wr01Button.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Wr01Button, resources.GetString("Wr01Button.ToolTip"))
        Me.Wr01Button.UseVisualStyleBackColor = True
        '
        'h01Box
        '
        Me.h01Box.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.h01Box, "h01Box")
        Me.h01Box.Name = "h01Box"
        Me.h01Box.ReadOnly = True
        Me.h01Box.TabStop = False
        '
        'Rd01Button
        '
        resources.ApplyResources(Me.Rd01Button, "Rd01Button")
        Me.Rd01Button.Name = "Rd01Button"
        Me.Rd01Button.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Rd01Button, resources.GetString("Rd01Button.ToolTip"))
        Me.Rd01Button.UseVisualStyleBackColor = True
        '
        'TBR01
        '
        resources.ApplyResources(Me.TBR01, "TBR01")
        Me.TBR01.Name = "TBR01"
        Me.ToolTip1.SetToolTip(Me.TBR01, resources.GetString("TBR01.ToolTip"))
        '
        'Rd00Button
        '
        resources.ApplyResources(Me.Rd00Button, "Rd00Button")
        Me.Rd00Button.Name = "Rd00Button"
        Me.Rd00Button.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Rd00Button, resources.GetString("Rd00Button.ToolTip"))
        Me.Rd00Button.UseVisualStyleBackColor = True
        '
        'h00Box
        '
        Me.h00Box.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.h00Box, "h00Box")
        Me.h00Box.Name = "h00Box"
        Me.h00Box.ReadOnly = True
        Me.h00Box.TabStop = False
        '
        'TBR00
        '
        Me.TBR00.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TBR00, "TBR00")
        Me.TBR00.Name = "TBR00"
        Me.TBR00.ReadOnly = True
        Me.TBR00.TabStop = False
        Me.ToolTip1.SetToolTip(Me.TBR00, resources.GetString("TBR00.ToolTip"))
        '
        'BB016
        '
        Me.BB016.BackColor = System.Drawing.SystemColors.Control
        Me.BB016.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BB016.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.BB016, "BB016")
        Me.BB016.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BB016.Name = "BB016"
        Me.BB016.ReadOnly = True
        Me.BB016.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BB016, resources.GetString("BB016.ToolTip"))
        '
        'BB017
        '
        Me.BB017.BackColor = System.Drawing.SystemColors.Control
        Me.BB017.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BB017.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.BB017, "BB017")
        Me.BB017.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BB017.Name = "BB017"
        Me.BB017.ReadOnly = True
        Me.BB017.TabStop = False
        Me.ToolTipCP.SetToolTip(Me.BB017, resources.GetString("BB017.ToolTip"))
        '
        'BB014
        '
        Me.BB014.BackColor = System.Drawing.SystemColors.Control
        Me.BB014.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BB014.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.BB014, "BB014")
        Me.BB014.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BB014.Name = "BB014"
        Me.BB014.ReadOnly = True
        Me.BB014.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BB014, resources.GetString("BB014.ToolTip"))
        '
        'BB015
        '
        Me.BB015.BackColor = System.Drawing.SystemColors.Control
        Me.BB015.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BB015.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.BB015, "BB015")
        Me.BB015.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BB015.Name = "BB015"
        Me.BB015.ReadOnly = True
        Me.BB015.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BB015, resources.GetString("BB015.ToolTip"))
        '
        'BB012
        '
        Me.BB012.BackColor = System.Drawing.SystemColors.Control
        Me.BB012.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BB012.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.BB012, "BB012")
        Me.BB012.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BB012.Name = "BB012"
        Me.BB012.ReadOnly = True
        Me.BB012.TabStop = False
        Me.ToolTipCP.SetToolTip(Me.BB012, resources.GetString("BB012.ToolTip"))
        '
        'BB013
        '
        Me.BB013.BackColor = System.Drawing.SystemColors.Control
        Me.BB013.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BB013.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.BB013, "BB013")
        Me.BB013.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BB013.Name = "BB013"
        Me.BB013.ReadOnly = True
        Me.BB013.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BB013, resources.GetString("BB013.ToolTip"))
        '
        'BB010
        '
        Me.BB010.BackColor = System.Drawing.SystemColors.Control
        Me.BB010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BB010.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.BB010, "BB010")
        Me.BB010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BB010.Name = "BB010"
        Me.BB010.ReadOnly = True
        Me.BB010.TabStop = False
        Me.ToolTipCP.SetToolTip(Me.BB010, resources.GetString("BB010.ToolTip"))
        '
        'BB011
        '
        Me.BB011.BackColor = System.Drawing.SystemColors.Control
        Me.BB011.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BB011.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.BB011, "BB011")
        Me.BB011.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BB011.Name = "BB011"
        Me.BB011.ReadOnly = True
        Me.BB011.TabStop = False
        Me.ToolTipCP.SetToolTip(Me.BB011, resources.GetString("BB011.ToolTip"))
        '
        'BB006
        '
        Me.BB006.BackColor = System.Drawing.SystemColors.Control
        Me.BB006.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BB006.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.BB006, "BB006")
        Me.BB006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BB006.Name = "BB006"
        Me.BB006.ReadOnly = True
        Me.BB006.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BB006, resources.GetString("BB006.ToolTip"))
        '
        'BB007
        '
        Me.BB007.BackColor = System.Drawing.SystemColors.Control
        Me.BB007.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BB007.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.BB007, "BB007")
        Me.BB007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BB007.Name = "BB007"
        Me.BB007.ReadOnly = True
        Me.BB007.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BB007, resources.GetString("BB007.ToolTip"))
        '
        'BB004
        '
        Me.BB004.BackColor = System.Drawing.SystemColors.Control
        Me.BB004.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BB004.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.BB004, "BB004")
        Me.BB004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BB004.Name = "BB004"
        Me.BB004.ReadOnly = True
        Me.BB004.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BB004, resources.GetString("BB004.ToolTip"))
        '
        'BB005
        '
        Me.BB005.BackColor = System.Drawing.SystemColors.Control
        Me.BB005.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BB005.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.BB005, "BB005")
        Me.BB005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BB005.Name = "BB005"
        Me.BB005.ReadOnly = True
        Me.BB005.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BB005, resources.GetString("BB005.ToolTip"))
        '
        'BB002
        '
        Me.BB002.BackColor = System.Drawing.SystemColors.Control
        Me.BB002.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BB002.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.BB002, "BB002")
        Me.BB002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BB002.Name = "BB002"
        Me.BB002.ReadOnly = True
        Me.BB002.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BB002, resources.GetString("BB002.ToolTip"))
        '
        'BB003
        '
        Me.BB003.BackColor = System.Drawing.SystemColors.Control
        Me.BB003.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BB003.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.BB003, "BB003")
        Me.BB003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BB003.Name = "BB003"
        Me.BB003.ReadOnly = True
        Me.BB003.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BB003, resources.GetString("BB003.ToolTip"))
        '
        'BB000
        '
        Me.BB000.BackColor = System.Drawing.SystemColors.Control
        Me.BB000.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BB000.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.BB000, "BB000")
        Me.BB000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BB000.Name = "BB000"
        Me.BB000.ReadOnly = True
        Me.BB000.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BB000, resources.GetString("BB000.ToolTip"))
        '
        'BB001
        '
        Me.BB001.BackColor = System.Drawing.SystemColors.Control
        Me.BB001.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BB001.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.BB001, "BB001")
        Me.BB001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BB001.Name = "BB001"
        Me.BB001.ReadOnly = True
        Me.BB001.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BB001, resources.GetString("BB001.ToolTip"))
        '
        'TextBox13
        '
        Me.TextBox13.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox13.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TextBox13, "TextBox13")
        Me.TextBox13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.ReadOnly = True
        Me.TextBox13.TabStop = False
        '
        'TextBox14
        '
        Me.TextBox14.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox14.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TextBox14, "TextBox14")
        Me.TextBox14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.ReadOnly = True
        Me.TextBox14.TabStop = False
        '
        'TextBox16
        '
        Me.TextBox16.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox16.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TextBox16, "TextBox16")
        Me.TextBox16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.ReadOnly = True
        Me.TextBox16.TabStop = False
        '
        'TextBox18
        '
        Me.TextBox18.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox18.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TextBox18, "TextBox18")
        Me.TextBox18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.ReadOnly = True
        Me.TextBox18.TabStop = False
        '
        'TextBox20
        '
        Me.TextBox20.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox20.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TextBox20, "TextBox20")
        Me.TextBox20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.ReadOnly = True
        Me.TextBox20.TabStop = False
        '
        'TextBox22
        '
        Me.TextBox22.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox22.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TextBox22, "TextBox22")
        Me.TextBox22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.ReadOnly = True
        Me.TextBox22.TabStop = False
        '
        'TextBox24
        '
        Me.TextBox24.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox24.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TextBox24, "TextBox24")
        Me.TextBox24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.ReadOnly = True
        Me.TextBox24.TabStop = False
        '
        'TextBox26
        '
        Me.TextBox26.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox26.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TextBox26, "TextBox26")
        Me.TextBox26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.ReadOnly = True
        Me.TextBox26.TabStop = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Name = "Label14"
        '
        'WrAllButton
        '
        resources.ApplyResources(Me.WrAllButton, "WrAllButton")
        Me.WrAllButton.Image = My.Resources.Resources.write_chip
        Me.WrAllButton.Name = "WrAllButton"
        Me.ToolTip1.SetToolTip(Me.WrAllButton, resources.GetString("WrAllButton.ToolTip"))
        Me.WrAllButton.UseVisualStyleBackColor = True
        '
        'HexDecGroupBox
        '
        Me.HexDecGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.HexDecGroupBox.Controls.Add(Me.DecButton)
        Me.HexDecGroupBox.Controls.Add(Me.HexButton)
        resources.ApplyResources(Me.HexDecGroupBox, "HexDecGroupBox")
        Me.HexDecGroupBox.Name = "HexDecGroupBox"
        Me.HexDecGroupBox.TabStop = False
        '
        'DecButton
        '
        resources.ApplyResources(Me.DecButton, "DecButton")
        Me.DecButton.Name = "DecButton"
        Me.DecButton.TabStop = True
        Me.ToolTip1.SetToolTip(Me.DecButton, resources.GetString("DecButton.ToolTip"))
        Me.DecButton.UseVisualStyleBackColor = True
        '
        'HexButton
        '
        resources.ApplyResources(Me.HexButton, "HexButton")
        Me.HexButton.Checked = True
        Me.HexButton.Name = "HexButton"
        Me.HexButton.TabStop = True
        Me.ToolTip1.SetToolTip(Me.HexButton, resources.GetString("HexButton.ToolTip"))
        Me.HexButton.UseVisualStyleBackColor = True
        '
        'RdAllButton
        '
        resources.ApplyResources(Me.RdAllButton, "RdAllButton")
        Me.RdAllButton.Image = My.Resources.Resources.read_chip
        Me.RdAllButton.Name = "RdAllButton"
        Me.ToolTip1.SetToolTip(Me.RdAllButton, resources.GetString("RdAllButton.ToolTip"))
        Me.RdAllButton.UseVisualStyleBackColor = True
        '
        'LoopTabPage
        '
        Me.LoopTabPage.BackColor = System.Drawing.SystemColors.Window
        Me.LoopTabPage.BackgroundImage = My.Resources.Resources.filters_background4
        resources.ApplyResources(Me.LoopTabPage, "LoopTabPage")
        Me.LoopTabPage.Controls.Add(Me.LoopFilterBox)
        Me.LoopTabPage.Controls.Add(Me.LoopDesignSimTab)
        Me.LoopTabPage.Name = "LoopTabPage"
        Me.LoopTabPage.UseVisualStyleBackColor = True
        '
        'LoopFilterBox
        '
        Me.LoopFilterBox.BackColor = System.Drawing.Color.Transparent
        Me.LoopFilterBox.Controls.Add(Me.FilterType4Button)
        Me.LoopFilterBox.Controls.Add(Me.FiltValsTextBox)
        Me.LoopFilterBox.Controls.Add(Me.FilterType3Button)
        Me.LoopFilterBox.Controls.Add(Me.FilterType1Button)
        Me.LoopFilterBox.Controls.Add(Me.FilterType2Button)
        resources.ApplyResources(Me.LoopFilterBox, "LoopFilterBox")
        Me.LoopFilterBox.ForeColor = System.Drawing.Color.Maroon
        Me.LoopFilterBox.Name = "LoopFilterBox"
        Me.LoopFilterBox.TabStop = False
        '
        'FilterType4Button
        '
        resources.ApplyResources(Me.FilterType4Button, "FilterType4Button")
        Me.FilterType4Button.BackColor = System.Drawing.Color.Transparent
        Me.FilterType4Button.Checked = True
        Me.FilterType4Button.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.FilterType4Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FilterType4Button.Name = "FilterType4Button"
        Me.FilterType4Button.TabStop = True
        Me.FilterType4Button.UseVisualStyleBackColor = False
        '
        'FiltValsTextBox
        '
        Me.FiltValsTextBox.AcceptsTab = True
        Me.FiltValsTextBox.BackColor = System.Drawing.Color.White
        Me.FiltValsTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FiltValsTextBox.DetectUrls = False
        resources.ApplyResources(Me.FiltValsTextBox, "FiltValsTextBox")
        Me.FiltValsTextBox.Name = "FiltValsTextBox"
        Me.FiltValsTextBox.ReadOnly = True
        Me.FiltValsTextBox.TabStop = False
        '
        'FilterType3Button
        '
        resources.ApplyResources(Me.FilterType3Button, "FilterType3Button")
        Me.FilterType3Button.BackColor = System.Drawing.Color.Transparent
        Me.FilterType3Button.Checked = True
        Me.FilterType3Button.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.FilterType3Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FilterType3Button.Name = "FilterType3Button"
        Me.FilterType3Button.TabStop = True
        Me.FilterType3Button.UseVisualStyleBackColor = False
        '
        'FilterType1Button
        '
        resources.ApplyResources(Me.FilterType1Button, "FilterType1Button")
        Me.FilterType1Button.BackColor = System.Drawing.Color.Transparent
        Me.FilterType1Button.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.FilterType1Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FilterType1Button.Name = "FilterType1Button"
        Me.FilterType1Button.UseVisualStyleBackColor = False
        '
        'FilterType2Button
        '
        resources.ApplyResources(Me.FilterType2Button, "FilterType2Button")
        Me.FilterType2Button.BackColor = System.Drawing.Color.Transparent
        Me.FilterType2Button.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.FilterType2Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FilterType2Button.Name = "FilterType2Button"
        Me.FilterType2Button.UseVisualStyleBackColor = False
        '
        'LoopDesignSimTab
        '
        resources.ApplyResources(Me.LoopDesignSimTab, "LoopDesignSimTab")
        Me.LoopDesignSimTab.Controls.Add(Me.DesignTabPage)
        Me.LoopDesignSimTab.Controls.Add(Me.SettingsTabPage)
        Me.LoopDesignSimTab.Controls.Add(Me.SimTabPage)
        Me.LoopDesignSimTab.Controls.Add(Me.ScopeTabPage)
        Me.LoopDesignSimTab.HotTrack = True
        Me.LoopDesignSimTab.Name = "LoopDesignSimTab"
        Me.LoopDesignSimTab.SelectedIndex = 0
        Me.LoopDesignSimTab.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'DesignTabPage
        '
        Me.DesignTabPage.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.DesignTabPage, "DesignTabPage")
        Me.DesignTabPage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DesignTabPage.Controls.Add(Me.Label75)
        Me.DesignTabPage.Controls.Add(Me.Label23)
        Me.DesignTabPage.Controls.Add(Me.TargOutPanel)
        Me.DesignTabPage.Controls.Add(Me.DesignTabControl)
        Me.DesignTabPage.Name = "DesignTabPage"
        Me.DesignTabPage.UseVisualStyleBackColor = True
        '
        'Label75
        '
        resources.ApplyResources(Me.Label75, "Label75")
        Me.Label75.ForeColor = System.Drawing.Color.Maroon
        Me.Label75.Name = "Label75"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.ForeColor = System.Drawing.Color.Maroon
        Me.Label23.Name = "Label23"
        '
        'TargOutPanel
        '
        resources.ApplyResources(Me.TargOutPanel, "TargOutPanel")
        Me.TargOutPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TargOutPanel.Controls.Add(Me.Label94)
        Me.TargOutPanel.Controls.Add(Me.PairDsgnBox00)
        Me.TargOutPanel.Controls.Add(Me.Label11)
        Me.TargOutPanel.Controls.Add(Me.OutputsDsgnBox)
        Me.TargOutPanel.Controls.Add(Me.SyncTargDsgnBox00)
        Me.TargOutPanel.Controls.Add(Me.DlyTargUnitLabel)
        Me.TargOutPanel.Controls.Add(Me.FoutTargDsgnBox00)
        Me.TargOutPanel.Controls.Add(Me.DDlyTargUnitBox)
        Me.TargOutPanel.Controls.Add(Me.OutTypeDsgnBox00)
        Me.TargOutPanel.Controls.Add(Me.OutTargDsgnLabel00)
        Me.TargOutPanel.Controls.Add(Me.ADlyTargDsgnBox00)
        Me.TargOutPanel.Controls.Add(Me.DDlyTargDsgnBox00)
        Me.TargOutPanel.Controls.Add(Me.ADlyTargUnitBox)
        Me.TargOutPanel.Controls.Add(Me.Label72)
        Me.TargOutPanel.Controls.Add(Me.OInvDsgnTargBox00)
        Me.TargOutPanel.Controls.Add(Me.Label13)
        Me.TargOutPanel.Controls.Add(Me.Label1)
        Me.TargOutPanel.Controls.Add(Me.Label3)
        Me.TargOutPanel.Controls.Add(Me.Label4)
        Me.TargOutPanel.Controls.Add(Me.Label12)
        Me.TargOutPanel.Controls.Add(Me.Label8)
        Me.TargOutPanel.Name = "TargOutPanel"
        '
        'Label94
        '
        resources.ApplyResources(Me.Label94, "Label94")
        Me.Label94.ForeColor = System.Drawing.Color.Maroon
        Me.Label94.Name = "Label94"
        '
        'PairDsgnBox00
        '
        Me.PairDsgnBox00.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PairDsgnBox00.DropDownWidth = 56
        resources.ApplyResources(Me.PairDsgnBox00, "PairDsgnBox00")
        Me.PairDsgnBox00.Items.AddRange(New Object() {resources.GetString("PairDsgnBox00.Items"), resources.GetString("PairDsgnBox00.Items1")})
        Me.PairDsgnBox00.Name = "PairDsgnBox00"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.Maroon
        Me.Label11.Name = "Label11"
        '
        'OutputsDsgnBox
        '
        Me.OutputsDsgnBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.OutputsDsgnBox, "OutputsDsgnBox")
        Me.OutputsDsgnBox.FormattingEnabled = True
        Me.OutputsDsgnBox.Items.AddRange(New Object() {resources.GetString("OutputsDsgnBox.Items"), resources.GetString("OutputsDsgnBox.Items1")})
        Me.OutputsDsgnBox.Name = "OutputsDsgnBox"
        '
        'DlyTargUnitLabel
        '
        resources.ApplyResources(Me.DlyTargUnitLabel, "DlyTargUnitLabel")
        Me.DlyTargUnitLabel.Name = "DlyTargUnitLabel"
        '
        'FoutTargDsgnBox00
        '
        Me.FoutTargDsgnBox00.DropDownWidth = 77
        resources.ApplyResources(Me.FoutTargDsgnBox00, "FoutTargDsgnBox00")
        Me.FoutTargDsgnBox00.Items.AddRange(New Object() {resources.GetString("FoutTargDsgnBox00.Items")})
        Me.FoutTargDsgnBox00.Name = "FoutTargDsgnBox00"
        Me.ToolTip1.SetToolTip(Me.FoutTargDsgnBox00, resources.GetString("FoutTargDsgnBox00.ToolTip"))
        '
        'DDlyTargUnitBox
        '
        Me.DDlyTargUnitBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.DDlyTargUnitBox, "DDlyTargUnitBox")
        Me.DDlyTargUnitBox.FormattingEnabled = True
        Me.DDlyTargUnitBox.Items.AddRange(New Object() {resources.GetString("DDlyTargUnitBox.Items"), resources.GetString("DDlyTargUnitBox.Items1")})
        Me.DDlyTargUnitBox.Name = "DDlyTargUnitBox"
        Me.DDlyTargUnitBox.TabStop = False
        '
        'OutTypeDsgnBox00
        '
        Me.OutTypeDsgnBox00.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OutTypeDsgnBox00.DropDownWidth = 69
        resources.ApplyResources(Me.OutTypeDsgnBox00, "OutTypeDsgnBox00")
        Me.OutTypeDsgnBox00.Items.AddRange(New Object() {resources.GetString("OutTypeDsgnBox00.Items"), resources.GetString("OutTypeDsgnBox00.Items1"), resources.GetString("OutTypeDsgnBox00.Items2"), resources.GetString("OutTypeDsgnBox00.Items3")})
        Me.OutTypeDsgnBox00.Name = "OutTypeDsgnBox00"
        '
        'OutTargDsgnLabel00
        '
        resources.ApplyResources(Me.OutTargDsgnLabel00, "OutTargDsgnLabel00")
        Me.OutTargDsgnLabel00.Name = "OutTargDsgnLabel00"
        '
        'ADlyTargDsgnBox00
        '
        resources.ApplyResources(Me.ADlyTargDsgnBox00, "ADlyTargDsgnBox00")
        Me.ADlyTargDsgnBox00.Name = "ADlyTargDsgnBox00"
        Me.ToolTip1.SetToolTip(Me.ADlyTargDsgnBox00, resources.GetString("ADlyTargDsgnBox00.ToolTip"))
        '
        'DDlyTargDsgnBox00
        '
        resources.ApplyResources(Me.DDlyTargDsgnBox00, "DDlyTargDsgnBox00")
        Me.DDlyTargDsgnBox00.Name = "DDlyTargDsgnBox00"
        Me.ToolTip1.SetToolTip(Me.DDlyTargDsgnBox00, resources.GetString("DDlyTargDsgnBox00.ToolTip"))
        '
        'ADlyTargUnitBox
        '
        Me.ADlyTargUnitBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ADlyTargUnitBox, "ADlyTargUnitBox")
        Me.ADlyTargUnitBox.FormattingEnabled = True
        Me.ADlyTargUnitBox.Items.AddRange(New Object() {resources.GetString("ADlyTargUnitBox.Items"), resources.GetString("ADlyTargUnitBox.Items1")})
        Me.ADlyTargUnitBox.Name = "ADlyTargUnitBox"
        Me.ADlyTargUnitBox.TabStop = False
        '
        'Label72
        '
        resources.ApplyResources(Me.Label72, "Label72")
        Me.Label72.ForeColor = System.Drawing.Color.Maroon
        Me.Label72.Name = "Label72"
        '
        'OInvDsgnTargBox00
        '
        Me.OInvDsgnTargBox00.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.OInvDsgnTargBox00, "OInvDsgnTargBox00")
        Me.OInvDsgnTargBox00.Name = "OInvDsgnTargBox00"
        Me.ToolTip1.SetToolTip(Me.OInvDsgnTargBox00, resources.GetString("OInvDsgnTargBox00.ToolTip"))
        Me.OInvDsgnTargBox00.UseVisualStyleBackColor = True
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.Maroon
        Me.Label13.Name = "Label13"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Name = "Label1"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Maroon
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Name = "Label4"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.Maroon
        Me.Label12.Name = "Label12"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Maroon
        Me.Label8.Name = "Label8"
        '
        'DesignTabControl
        '
        Me.DesignTabControl.Controls.Add(Me.FreqTabPage)
        Me.DesignTabControl.Controls.Add(Me.RefTabPage)
        Me.DesignTabControl.Controls.Add(Me.VCOParamsTabPage)
        Me.DesignTabControl.Controls.Add(Me.VCOLmTabPage)
        Me.DesignTabControl.HotTrack = True
        resources.ApplyResources(Me.DesignTabControl, "DesignTabControl")
        Me.DesignTabControl.Multiline = True
        Me.DesignTabControl.Name = "DesignTabControl"
        Me.DesignTabControl.SelectedIndex = 0
        Me.DesignTabControl.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.DesignTabControl.TabStop = False
        Me.ToolTip1.SetToolTip(Me.DesignTabControl, resources.GetString("DesignTabControl.ToolTip"))
        '
        'FreqTabPage
        '
        Me.FreqTabPage.BackColor = System.Drawing.Color.WhiteSmoke
        Me.FreqTabPage.Controls.Add(Me.GroupBox6)
        Me.FreqTabPage.Controls.Add(Me.FrefDsgnBox)
        Me.FreqTabPage.Controls.Add(Me.Label16)
        Me.FreqTabPage.Controls.Add(Me.FrefDsgnLabel)
        resources.ApplyResources(Me.FreqTabPage, "FreqTabPage")
        Me.FreqTabPage.Name = "FreqTabPage"
        Me.ToolTip1.SetToolTip(Me.FreqTabPage, resources.GetString("FreqTabPage.ToolTip"))
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.DelMdDsgnBox)
        Me.GroupBox6.Controls.Add(Me.SyncMDDsgnBox)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'DelMdDsgnBox
        '
        Me.DelMdDsgnBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DelMdDsgnBox.DropDownWidth = 185
        resources.ApplyResources(Me.DelMdDsgnBox, "DelMdDsgnBox")
        Me.DelMdDsgnBox.Items.AddRange(New Object() {resources.GetString("DelMdDsgnBox.Items"), resources.GetString("DelMdDsgnBox.Items1"), resources.GetString("DelMdDsgnBox.Items2"), resources.GetString("DelMdDsgnBox.Items3"), resources.GetString("DelMdDsgnBox.Items4")})
        Me.DelMdDsgnBox.Name = "DelMdDsgnBox"
        Me.ToolTip1.SetToolTip(Me.DelMdDsgnBox, resources.GetString("DelMdDsgnBox.ToolTip"))
        '
        'SyncMDDsgnBox
        '
        Me.SyncMDDsgnBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SyncMDDsgnBox.DropDownWidth = 185
        resources.ApplyResources(Me.SyncMDDsgnBox, "SyncMDDsgnBox")
        Me.SyncMDDsgnBox.Items.AddRange(New Object() {resources.GetString("SyncMDDsgnBox.Items"), resources.GetString("SyncMDDsgnBox.Items1"), resources.GetString("SyncMDDsgnBox.Items2")})
        Me.SyncMDDsgnBox.Name = "SyncMDDsgnBox"
        Me.ToolTip1.SetToolTip(Me.SyncMDDsgnBox, resources.GetString("SyncMDDsgnBox.ToolTip"))
        '
        'FrefDsgnBox
        '
        resources.ApplyResources(Me.FrefDsgnBox, "FrefDsgnBox")
        Me.FrefDsgnBox.Name = "FrefDsgnBox"
        Me.ToolTip1.SetToolTip(Me.FrefDsgnBox, resources.GetString("FrefDsgnBox.ToolTip"))
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        Me.ToolTip1.SetToolTip(Me.Label16, resources.GetString("Label16.ToolTip"))
        '
        'FrefDsgnLabel
        '
        Me.FrefDsgnLabel.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.FrefDsgnLabel, "FrefDsgnLabel")
        Me.FrefDsgnLabel.Name = "FrefDsgnLabel"
        Me.ToolTip1.SetToolTip(Me.FrefDsgnLabel, resources.GetString("FrefDsgnLabel.ToolTip"))
        '
        'RefTabPage
        '
        Me.RefTabPage.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RefTabPage.Controls.Add(Me.RefNoiseCheckBox)
        Me.RefTabPage.Controls.Add(Me.Panel3)
        Me.RefTabPage.Controls.Add(Me.Panel2)
        Me.RefTabPage.Controls.Add(Me.Reff0Box)
        Me.RefTabPage.Controls.Add(Me.Label149)
        Me.RefTabPage.Controls.Add(Me.Label150)
        Me.RefTabPage.Controls.Add(Me.RefNoiseFloorBox)
        Me.RefTabPage.Controls.Add(Me.Label50)
        Me.RefTabPage.Controls.Add(Me.Label55)
        resources.ApplyResources(Me.RefTabPage, "RefTabPage")
        Me.RefTabPage.Name = "RefTabPage"
        Me.ToolTip1.SetToolTip(Me.RefTabPage, resources.GetString("RefTabPage.ToolTip"))
        '
        'RefNoiseCheckBox
        '
        resources.ApplyResources(Me.RefNoiseCheckBox, "RefNoiseCheckBox")
        Me.RefNoiseCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RefNoiseCheckBox.Name = "RefNoiseCheckBox"
        Me.RefNoiseCheckBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.RefNoiseCheckBox, resources.GetString("RefNoiseCheckBox.ToolTip"))
        Me.RefNoiseCheckBox.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.RefFoffsetBox)
        Me.Panel3.Controls.Add(Me.Label60)
        Me.Panel3.Controls.Add(Me.Label61)
        Me.Panel3.Controls.Add(Me.RefPnBox)
        Me.Panel3.Controls.Add(Me.Label56)
        Me.Panel3.Controls.Add(Me.Label57)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'RefFoffsetBox
        '
        resources.ApplyResources(Me.RefFoffsetBox, "RefFoffsetBox")
        Me.RefFoffsetBox.Name = "RefFoffsetBox"
        Me.ToolTip1.SetToolTip(Me.RefFoffsetBox, resources.GetString("RefFoffsetBox.ToolTip"))
        '
        'Label60
        '
        resources.ApplyResources(Me.Label60, "Label60")
        Me.Label60.Name = "Label60"
        Me.ToolTip1.SetToolTip(Me.Label60, resources.GetString("Label60.ToolTip"))
        '
        'Label61
        '
        resources.ApplyResources(Me.Label61, "Label61")
        Me.Label61.Name = "Label61"
        Me.ToolTip1.SetToolTip(Me.Label61, resources.GetString("Label61.ToolTip"))
        '
        'RefPnBox
        '
        resources.ApplyResources(Me.RefPnBox, "RefPnBox")
        Me.RefPnBox.Name = "RefPnBox"
        Me.ToolTip1.SetToolTip(Me.RefPnBox, resources.GetString("RefPnBox.ToolTip"))
        '
        'Label56
        '
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.Name = "Label56"
        Me.ToolTip1.SetToolTip(Me.Label56, resources.GetString("Label56.ToolTip"))
        '
        'Label57
        '
        resources.ApplyResources(Me.Label57, "Label57")
        Me.Label57.Name = "Label57"
        Me.ToolTip1.SetToolTip(Me.Label57, resources.GetString("Label57.ToolTip"))
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label59)
        Me.Panel2.Controls.Add(Me.Label58)
        Me.Panel2.Controls.Add(Me.Ref1fBox)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'Label59
        '
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label59, "Label59")
        Me.Label59.Name = "Label59"
        Me.ToolTip1.SetToolTip(Me.Label59, resources.GetString("Label59.ToolTip"))
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label58, "Label58")
        Me.Label58.Name = "Label58"
        Me.ToolTip1.SetToolTip(Me.Label58, resources.GetString("Label58.ToolTip"))
        '
        'Ref1fBox
        '
        resources.ApplyResources(Me.Ref1fBox, "Ref1fBox")
        Me.Ref1fBox.Name = "Ref1fBox"
        Me.ToolTip1.SetToolTip(Me.Ref1fBox, resources.GetString("Ref1fBox.ToolTip"))
        Me.ToolTipCP.SetToolTip(Me.Ref1fBox, resources.GetString("Ref1fBox.ToolTip1"))
        '
        'Reff0Box
        '
        resources.ApplyResources(Me.Reff0Box, "Reff0Box")
        Me.Reff0Box.Name = "Reff0Box"
        Me.Reff0Box.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.Reff0Box, resources.GetString("Reff0Box.ToolTip"))
        '
        'Label149
        '
        Me.Label149.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label149, "Label149")
        Me.Label149.Name = "Label149"
        Me.ToolTip1.SetToolTip(Me.Label149, resources.GetString("Label149.ToolTip"))
        '
        'Label150
        '
        Me.Label150.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label150, "Label150")
        Me.Label150.Name = "Label150"
        Me.ToolTip1.SetToolTip(Me.Label150, resources.GetString("Label150.ToolTip"))
        '
        'RefNoiseFloorBox
        '
        resources.ApplyResources(Me.RefNoiseFloorBox, "RefNoiseFloorBox")
        Me.RefNoiseFloorBox.Name = "RefNoiseFloorBox"
        Me.ToolTip1.SetToolTip(Me.RefNoiseFloorBox, resources.GetString("RefNoiseFloorBox.ToolTip"))
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.Name = "Label50"
        Me.ToolTip1.SetToolTip(Me.Label50, resources.GetString("Label50.ToolTip"))
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.Name = "Label55"
        Me.ToolTip1.SetToolTip(Me.Label55, resources.GetString("Label55.ToolTip"))
        '
        'VCOParamsTabPage
        '
        Me.VCOParamsTabPage.BackColor = System.Drawing.Color.WhiteSmoke
    End Sub
End Class
