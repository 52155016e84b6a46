Partial Class SliceIO_Main
    Inherits System.Windows.Forms.Form

    'REQUIRED BY THE WINDOWS FORM DESIGNER
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SliceIO_Main))
        Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Head Modules", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup2 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("I/O Modules", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FT-PBV  (PROFIBUS)", "NZ2FT-PBV_module.jpg")
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FT-MT (MODBUS/TCP)", "NZ2FT-MT_module.jpg")
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FT-EIP    (ETHERNET IP)", "NZ2FT-EIP_module.jpg")
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FT-GN (CCLINK TSN)", "NZ2FT-GN_module.jpg")
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FT-PN  (PROFINET)", "NZ2FT-PN_module.jpg")
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FT-BT (CCLINK V1.11/2.0)", "NZ2FT-BT_module.jpg")
        Dim ListViewItem7 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FTS4-4DE (4 INPUTS)", "NZ2FTS4-4DE_module.jpg")
        Dim ListViewItem8 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FTS3-8DE (8 INPUTS)", "NZ2FTS3-8DE_module.jpg")
        Dim ListViewItem9 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FTS1-16DE (16 INPUTS)", "NZ2FTS1-16DE_module.jpg")
        Dim ListViewItem10 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FTS4-4TE (4 OUTPUTS)", "NZ2FTS4-4TE_module.jpg")
        Dim ListViewItem11 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FTS2-8TE (8 OUTPUTS)", "NZ2FTS2-8TE_module.jpg")
        Dim ListViewItem12 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FTS1-16TE (16 OUTPUTS)", "NZ2FTS1-16TE_module.jpg")
        Dim ListViewItem13 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FTS-60AD4 (4ch analog input module)", "NZ2FTS-60AD4_module.jpg")
        Dim ListViewItem14 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FTS-60DA4 (4ch analog output module)", "NZ2FTS-60DA4_module.jpg")
        Dim ListViewItem15 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FTS-60RD4 (4ch analog temperature input module (RTD)", "NZ2FTS-60RD4_module.jpg")
        Dim ListViewItem16 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FTS-D62P2 (2ch counter input module)", "NZ2FTS-D62P2_module.jpg")
        Dim ListViewItem17 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FTS-D66D1 (1ch absolute encoder module)", "NZ2FTS-D66D1_module.jpg")
        Dim ListViewItem18 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FTPDI (Extension power supply input module)", "NZ2FTPDI_module.jpg")
        Dim ListViewItem19 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FTPDO (Extension power supply output module)", "NZ2FTPDO_module.jpg")
        Dim ListViewItem20 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FTS2-4A (4 input  110 to 230VAC)", "NZ2FTS2-4A_module.jpg")
        Dim ListViewItem21 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FTS4-4D (4 INPUTS)", "NZ2FTS4-4D_module.jpg")
        Dim ListViewItem22 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FTS3-8D (8 INPUTS)", "NZ2FTS3-8D_module.jpg")
        Dim ListViewItem23 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FTS1-16D (16 INPUTS)", "NZ2FTS1-16D_module.jpg")
        Dim ListViewItem24 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FTS4-4T (4 OUTPUTS)", "NZ2FTS4-4T_module.jpg")
        Dim ListViewItem25 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FTS2-8T (8 OUTPUTS)", "NZ2FTS2-8T_module.jpg")
        Dim ListViewItem26 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FTS1-16T (16 OUTPUTS)", "NZ2FTS1-16T_module.jpg")
        Dim ListViewItem27 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FTS3-4R (4 Contact/Relay outputs)", "NZ2FTS3-4R_module.jpg")
        Dim ListViewItem28 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FTS-60TD4 (4ch analog temperature input module (Thermocouple)", "NZ2FTS-60TD4_module.jpg")
        Dim ListViewItem29 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("NZ2FT-C24 (Serial Communication Module  1xRs232 1xRS422/RS485)", "NZ2FT-C24_module.jpg")
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToCSVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportToPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportCCLinkToGXWork3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileDialog_module = New System.Windows.Forms.SaveFileDialog()
        Me.SliceListMaterial = New System.Windows.Forms.ImageList(Me.components)
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.LabelHeader = New System.Windows.Forms.Label()
        Me.Hardware_Configuration_GroupBox = New System.Windows.Forms.GroupBox()
        Me.ModuleInfo = New System.Windows.Forms.DataGridView()
        Me.Article_Number = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Designation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.I_L = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.I_S = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Consumption_detail_GroupBox = New System.Windows.Forms.GroupBox()
        Me.DataGrid_Conso = New System.Windows.Forms.DataGridView()
        Me.ZONE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Total_Load_Consumption = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Total_Device_Consumption = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Module_Info_BP = New System.Windows.Forms.Button()
        Me.Cancel_BP = New System.Windows.Forms.Button()
        Me.Remove_module_BP = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Expended_Cycle_TXT = New System.Windows.Forms.Label()
        Me.StationOccuped_TXT = New System.Windows.Forms.Label()
        Me.Minimum_Value = New System.Windows.Forms.Button()
        Me.Default_Value = New System.Windows.Forms.Button()
        Me.Length_Txt = New System.Windows.Forms.Label()
        Me.Diagnostic_Size_Network = New System.Windows.Forms.Label()
        Me.Parameter_Size_Network = New System.Windows.Forms.Label()
        Me.Output_Size_Network = New System.Windows.Forms.Label()
        Me.Input_Size_Network = New System.Windows.Forms.Label()
        Me.Total_Module_Mounted = New System.Windows.Forms.Label()
        Me.Output_Consumption_message = New System.Windows.Forms.Label()
        Me.Input_Consumption_message = New System.Windows.Forms.Label()
        Me.Timer_Alerte = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBoxHeader = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog_module = New System.Windows.Forms.OpenFileDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.Hardware_Configuration_GroupBox.SuspendLayout()
        CType(Me.ModuleInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Consumption_detail_GroupBox.SuspendLayout()
        CType(Me.DataGrid_Conso, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBoxHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripFile, Me.ToolStripAbout})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1484, 24)
        Me.MenuStrip1.TabIndex = 12
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripFile
        '
        Me.ToolStripFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.NewConfigurationToolStripMenuItem, Me.OpenConfigurationToolStripMenuItem, Me.SaveConfigurationToolStripMenuItem, Me.ExportConfigurationToolStripMenuItem, Me.ExportCCLinkToGXWork3ToolStripMenuItem, Me.ToolStripMenuItem4, Me.ExitToolStripMenuItem})
        Me.ToolStripFile.Name = "ToolStripFile"
        Me.ToolStripFile.Size = New System.Drawing.Size(37, 20)
        Me.ToolStripFile.Text = "&File"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(218, 6)
        '
        'NewConfigurationToolStripMenuItem
        '
        Me.NewConfigurationToolStripMenuItem.Name = "NewConfigurationToolStripMenuItem"
        Me.NewConfigurationToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.NewConfigurationToolStripMenuItem.Text = "New &Configuration"
        '
        'OpenConfigurationToolStripMenuItem
        '
        Me.OpenConfigurationToolStripMenuItem.Name = "OpenConfigurationToolStripMenuItem"
        Me.OpenConfigurationToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.OpenConfigurationToolStripMenuItem.Text = "&Open Configuration"
        '
        'SaveConfigurationToolStripMenuItem
        '
        Me.SaveConfigurationToolStripMenuItem.Name = "SaveConfigurationToolStripMenuItem"
        Me.SaveConfigurationToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.SaveConfigurationToolStripMenuItem.Text = "&Save Configuration"
        '
        'ExportConfigurationToolStripMenuItem
        '
        Me.ExportConfigurationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportToCSVToolStripMenuItem, Me.ToolStripMenuItem3, Me.ExportToPDFToolStripMenuItem})
        Me.ExportConfigurationToolStripMenuItem.Name = "ExportConfigurationToolStripMenuItem"
        Me.ExportConfigurationToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.ExportConfigurationToolStripMenuItem.Text = "&Export Configuration"
        '
        'ExportToCSVToolStripMenuItem
        '
        Me.ExportToCSVToolStripMenuItem.Name = "ExportToCSVToolStripMenuItem"
        Me.ExportToCSVToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.ExportToCSVToolStripMenuItem.Text = "Export To CSV"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(144, 6)
        '
        'ExportToPDFToolStripMenuItem
        '
        Me.ExportToPDFToolStripMenuItem.Name = "ExportToPDFToolStripMenuItem"
        Me.ExportToPDFToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.ExportToPDFToolStripMenuItem.Text = "Export To PDF"
        '
        'ExportCCLinkToGXWork3ToolStripMenuItem
        '
        Me.ExportCCLinkToGXWork3ToolStripMenuItem.Name = "ExportCCLinkToGXWork3ToolStripMenuItem"
        Me.ExportCCLinkToGXWork3ToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.ExportCCLinkToGXWork3ToolStripMenuItem.Text = "Export CCLink to GX Work3 "
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(218, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.ExitToolStripMenuItem.Text = "&Exit"
        '
        'ToolStripAbout
        '
        Me.ToolStripAbout.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManualToolStripMenuItem, Me.ToolStripSeparator1, Me.AboutToolStripMenuItem})
        Me.ToolStripAbout.Name = "ToolStripAbout"
        Me.ToolStripAbout.Size = New System.Drawing.Size(44, 20)
        Me.ToolStripAbout.Text = "&Help"
        '
        'ManualToolStripMenuItem
        '
        Me.ManualToolStripMenuItem.Name = "ManualToolStripMenuItem"
        Me.ManualToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.ManualToolStripMenuItem.Text = "&Manual"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(111, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'SliceListMaterial
        '
        Me.SliceListMaterial.ImageStream = CType(resources.GetObject("SliceListMaterial.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.SliceListMaterial.TransparentColor = System.Drawing.Color.Transparent
        Me.SliceListMaterial.Images.SetKeyName(0, "NZ2FT-BT_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(1, "NZ2FT-C24_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(2, "NZ2FT-EIP_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(3, "NZ2FT-GN_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(4, "NZ2FT-MT_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(5, "NZ2FT-PBV_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(6, "NZ2FTPDI_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(7, "NZ2FTPDO_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(8, "NZ2FT-PN_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(9, "NZ2FTS1-16D_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(10, "NZ2FTS1-16DE_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(11, "NZ2FTS1-16T_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(12, "NZ2FTS1-16TE_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(13, "NZ2FTS2-4A_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(14, "NZ2FTS2-8T_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(15, "NZ2FTS2-8TE_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(16, "NZ2FTS3-4R_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(17, "NZ2FTS3-8D_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(18, "NZ2FTS3-8DE_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(19, "NZ2FTS4-4D_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(20, "NZ2FTS4-4DE_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(21, "NZ2FTS4-4T_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(22, "NZ2FTS4-4TE_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(23, "NZ2FTS-60AD4_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(24, "NZ2FTS-60DA4_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(25, "NZ2FTS-60RD4_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(26, "NZ2FTS-60TD4_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(27, "NZ2FTS-D62P2_module.jpg")
        Me.SliceListMaterial.Images.SetKeyName(28, "NZ2FTS-D66D1_module.jpg")
        '
        'ListView1
        '
        Me.ListView1.AccessibleDescription = "Module Selection"
        Me.ListView1.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListView1.AllowDrop = True
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Arrow
        ListViewGroup1.Header = "Head Modules"
        ListViewGroup1.Name = "ListViewGroup1"
        ListViewGroup1.Tag = "Head Modules"
        ListViewGroup2.Header = "I/O Modules"
        ListViewGroup2.Name = "ListViewGroup2"
        ListViewGroup2.Tag = "I/O Modules"
        Me.ListView1.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup1, ListViewGroup2})
        Me.ListView1.HideSelection = False
        ListViewItem1.Tag = "NZ2FT-PBV"
        ListViewItem1.ToolTipText = "NZ2FT-PBV  (PROFIBUS)"
        ListViewItem2.Tag = "NZ2FT-MT"
        ListViewItem2.ToolTipText = "NZ2FT-MT (MODBUS/TCP)"
        ListViewItem3.Tag = "NZ2FT-EIP"
        ListViewItem3.ToolTipText = "NZ2FT-EIP (ETHERNET IP)"
        ListViewItem4.Tag = "NZ2FT-GN"
        ListViewItem4.ToolTipText = "NZ2FT-GN (CCLINK TSN)"
        ListViewItem5.Tag = "NZ2FT-PN"
        ListViewItem5.ToolTipText = "NZ2FT-PN  (PROFINET)"
        ListViewItem6.Tag = "NZ2FT-BT"
        ListViewItem6.ToolTipText = "NZ2FT-BT (CCLINK V1.11/2.0)"
        ListViewItem7.Tag = "NZ2FTS4-4DE"
        ListViewItem7.ToolTipText = "NZ2FTS4-4DE (4 INPUTS Negative common type - 24Vdc)"
        ListViewItem8.Tag = "NZ2FTS3-8DE"
        ListViewItem8.ToolTipText = "NZ2FTS3-8DE (8 INPUTS Negative common type - 24Vdc)"
        ListViewItem9.Tag = "NZ2FTS1-16DE"
        ListViewItem9.ToolTipText = "NZ2FTS1-16DE (16 INPUTS Negative common type - 24Vdc)"
        ListViewItem10.Tag = "NZ2FTS4-4TE"
        ListViewItem10.ToolTipText = "NZ2FTS4-4TE (4 OUTPUTS Source Type 0.5A/per channel)"
        ListViewItem11.Tag = "NZ2FTS2-8TE"
        ListViewItem11.ToolTipText = "NZ2FTS2-8TE (8 OUTPUTS Source Type 0.5A/per channel)"
        ListViewItem12.Tag = "NZ2FTS1-16TE"
        ListViewItem12.ToolTipText = "NZ2FTS1-16TE (16 OUTPUTS Source Type 0.5A/per channel)"
        ListViewItem13.Tag = "NZ2FTS-60AD4"
        ListViewItem13.ToolTipText = "NZ2FTS-60AD4 (4ch analog input module Current or voltage mode)"
        ListViewItem14.Tag = "NZ2FTS-60DA4"
        ListViewItem14.ToolTipText = "NZ2FTS-60DA4 (4ch analog output module Current or voltage mode)"
        ListViewItem15.Tag = "NZ2FTS-60RD4"
        ListViewItem15.ToolTipText = "NZ2FTS-60RD4 (4ch analog temperature input module (RTD)"
        ListViewItem16.Tag = "NZ2FTS-D62P2"
        ListViewItem16.ToolTipText = "NZ2FTS-D62P2 (2ch counter input module)"
        ListViewItem17.Tag = "NZ2FTS-D66D1"
        ListViewItem17.ToolTipText = "NZ2FTS-D66D1 (1ch absolute encoder module)"
        ListViewItem18.Tag = "NZ2FTPDI"
        ListViewItem18.ToolTipText = "NZ2FTPDI (Extension power supply input module)"
        ListViewItem19.Tag = "NZ2FTPDO"
        ListViewItem19.ToolTipText = "NZ2FTPDO (Extension power supply output module)"
        ListViewItem20.Tag = "NZ2FTS2-4A"
        ListViewItem20.ToolTipText = "NZ2FTS2-4A (2-wire digital input module for 110 to 230VAC with four input points)"
        ListViewItem21.Tag = "NZ2FTS4-4D"
        ListViewItem21.ToolTipText = "NZ2FTS4-4D (4 INPUTS Positive common type - 24Vdc)"
        ListViewItem22.Tag = "NZ2FTS3-8D"
        ListViewItem22.ToolTipText = "NZ2FTS3-8D (8 INPUTS Positive common type - 24Vdc)"
        ListViewItem23.Tag = "NZ2FTS1-16D"
        ListViewItem23.ToolTipText = "NZ2FTS1-16D (16 INPUTS Positive common type - 24Vdc)"
        ListViewItem24.Tag = "NZ2FTS4-4T"
        ListViewItem24.ToolTipText = "NZ2FTS4-4T (4 OUTPUTS Sink Type 0.5A/per channel)"
        ListViewItem25.Tag = "NZ2FTS2-8T"
        ListViewItem25.ToolTipText = "NZ2FTS2-8T (8 OUTPUTS Sink Type 0.5A/per channel)"
        ListViewItem26.Tag = "NZ2FTS1-16T"
        ListViewItem26.ToolTipText = "NZ2FTS1-16T (16 OUTPUTS Sink Type 0.5A/per channel)"
        ListViewItem27.Tag = "NZ2FTS3-4R"
        ListViewItem27.ToolTipText = "NZ2FTS3-4R (3-wire digital output module with contact output 255VAC/24VDC, 6A at 4 output points)"
        ListViewItem28.Tag = "NZ2FTS-60TD4"
        ListViewItem28.ToolTipText = "NZ2FTS-60TD4 (4ch analog temperature input module (Thermocouple)"
        ListViewItem29.Tag = "NZ2FT-C24"
        ListViewItem29.ToolTipText = "NZ2FT-C24 (Serial Communication Module  1xRs232 1xRS422/RS485)"
        Me.ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5, ListViewItem6, ListViewItem7, ListViewItem8, ListViewItem9, ListViewItem10, ListViewItem11, ListViewItem12, ListViewItem13, ListViewItem14, ListViewItem15, ListViewItem16, ListViewItem17, ListViewItem18, ListViewItem19, ListViewItem20, ListViewItem21, ListViewItem22, ListViewItem23, ListViewItem24, ListViewItem25, ListViewItem26, ListViewItem27, ListViewItem28, ListViewItem29})
        Me.ListView1.LargeImageList = Me.SliceListMaterial
        Me.ListView1.Location = New System.Drawing.Point(1, 25)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(2)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.ShowItemToolTips = True
        Me.ListView1.Size = New System.Drawing.Size(144, 770)
        Me.ListView1.SmallImageList = Me.SliceListMaterial
        Me.ListView1.TabIndex = 13
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'LabelHeader
        '
        Me.LabelHeader.AutoSize = True
        Me.LabelHeader.Location = New System.Drawing.Point(153, 210)
        Me.LabelHeader.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabelHeader.Name = "LabelHeader"
        Me.LabelHeader.Size = New System.Drawing.Size(65, 13)
        Me.LabelHeader.TabIndex = 15
        Me.LabelHeader.Text = "NZ2FT-PBV"
        Me.LabelHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Hardware_Configuration_GroupBox
        '
        Me.Hardware_Configuration_GroupBox.Controls.Add(Me.ModuleInfo)
        Me.Hardware_Configuration_GroupBox.Location = New System.Drawing.Point(149, 341)
        Me.Hardware_Configuration_GroupBox.Margin = New System.Windows.Forms.Padding(2)
        Me.Hardware_Configuration_GroupBox.Name = "Hardware_Configuration_GroupBox"
        Me.Hardware_Configuration_GroupBox.Padding = New System.Windows.Forms.Padding(2)
        Me.Hardware_Configuration_GroupBox.Size = New System.Drawing.Size(1335, 254)
        Me.Hardware_Configuration_GroupBox.TabIndex = 16
        Me.Hardware_Configuration_GroupBox.TabStop = False
        Me.Hardware_Configuration_GroupBox.Text = " Hardware Configuration "
        '
        'ModuleInfo
        '
        Me.ModuleInfo.AllowUserToAddRows = False
        Me.ModuleInfo.AllowUserToDeleteRows = False
        Me.ModuleInfo.AllowUserToResizeColumns = False
        Me.ModuleInfo.AllowUserToResizeRows = False
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Blue
        Me.ModuleInfo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.HotTrack
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ModuleInfo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.ModuleInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ModuleInfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Article_Number, Me.Designation, Me.Description, Me.I_L, Me.I_S})
        Me.ModuleInfo.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.ModuleInfo.GridColor = System.Drawing.SystemColors.ActiveCaption
        Me.ModuleInfo.Location = New System.Drawing.Point(6, 20)
        Me.ModuleInfo.Margin = New System.Windows.Forms.Padding(2)
        Me.ModuleInfo.MultiSelect = False
        Me.ModuleInfo.Name = "ModuleInfo"
        Me.ModuleInfo.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Blue
        Me.ModuleInfo.RowTemplate.Height = 24
        Me.ModuleInfo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ModuleInfo.ShowCellErrors = False
        Me.ModuleInfo.ShowRowErrors = False
        Me.ModuleInfo.Size = New System.Drawing.Size(1312, 229)
        Me.ModuleInfo.TabIndex = 8
        '
        'Article_Number
        '
        Me.Article_Number.HeaderText = "Article Number"
        Me.Article_Number.Name = "Article_Number"
        Me.Article_Number.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Article_Number.Width = 150
        '
        'Designation
        '
        Me.Designation.HeaderText = "Designation"
        Me.Designation.Name = "Designation"
        Me.Designation.Width = 200
        '
        'Description
        '
        Me.Description.HeaderText = "Description"
        Me.Description.Name = "Description"
        Me.Description.Width = 550
        '
        'I_L
        '
        Me.I_L.HeaderText = "Connected Device Consumption  (mA)"
        Me.I_L.Name = "I_L"
        Me.I_L.Width = 200
        '
        'I_S
        '
        Me.I_S.HeaderText = "Load Consumption (mA)"
        Me.I_S.Name = "I_S"
        Me.I_S.Width = 200
        '
        'Consumption_detail_GroupBox
        '
        Me.Consumption_detail_GroupBox.Controls.Add(Me.DataGrid_Conso)
        Me.Consumption_detail_GroupBox.Location = New System.Drawing.Point(149, 602)
        Me.Consumption_detail_GroupBox.Margin = New System.Windows.Forms.Padding(2)
        Me.Consumption_detail_GroupBox.Name = "Consumption_detail_GroupBox"
        Me.Consumption_detail_GroupBox.Padding = New System.Windows.Forms.Padding(2)
        Me.Consumption_detail_GroupBox.Size = New System.Drawing.Size(1335, 176)
        Me.Consumption_detail_GroupBox.TabIndex = 17
        Me.Consumption_detail_GroupBox.TabStop = False
        Me.Consumption_detail_GroupBox.Text = "  Consumption detail  "
        '
        'DataGrid_Conso
        '
        Me.DataGrid_Conso.AllowUserToAddRows = False
        Me.DataGrid_Conso.AllowUserToDeleteRows = False
        Me.DataGrid_Conso.AllowUserToResizeColumns = False
        Me.DataGrid_Conso.AllowUserToResizeRows = False
        Me.DataGrid_Conso.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_Conso.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ZONE, Me.Total_Load_Consumption, Me.Total_Device_Consumption})
        Me.DataGrid_Conso.Location = New System.Drawing.Point(6, 24)
        Me.DataGrid_Conso.Margin = New System.Windows.Forms.Padding(2)
        Me.DataGrid_Conso.Name = "DataGrid_Conso"
        Me.DataGrid_Conso.RowTemplate.Height = 24
        Me.DataGrid_Conso.ShowCellErrors = False
        Me.DataGrid_Conso.ShowRowErrors = False
        Me.DataGrid_Conso.Size = New System.Drawing.Size(1312, 145)
        Me.DataGrid_Conso.TabIndex = 1
        '
        'ZONE
        '
        Me.ZONE.HeaderText = "Zone Number"
        Me.ZONE.Name = "ZONE"
        Me.ZONE.Width = 200
        '
        'Total_Load_Consumption
        '
        Me.Total_Load_Consumption.HeaderText = "Total Device Consumption (mA)"
        Me.Total_Load_Consumption.Name = "Total_Load_Consumption"
        Me.Total_Load_Consumption.Width = 300
        '
        'Total_Device_Consumption
        '
        Me.Total_Device_Consumption.HeaderText = "Total Load Consumption (mA)"
        Me.Total_Device_Consumption.Name = "Total_Device_Consumption"
        Me.Total_Device_Consumption.Width = 300
        '
        'Module_Info_BP
        '
        Me.Module_Info_BP.Location = New System.Drawing.Point(704, 413)
        Me.Module_Info_BP.Margin = New System.Windows.Forms.Padding(2)
        Me.Module_Info_BP.Name = "Module_Info_BP"
        Me.Module_Info_BP.Size = New System.Drawing.Size(98, 23)
        Me.Module_Info_BP.TabIndex = 20
        Me.Module_Info_BP.Text = "Module Info"
        Me.Module_Info_BP.UseVisualStyleBackColor = True
        Me.Module_Info_BP.Visible = False
        '
        'Cancel_BP
        '
        Me.Cancel_BP.Location = New System.Drawing.Point(704, 392)
        Me.Cancel_BP.Margin = New System.Windows.Forms.Padding(2)
        Me.Cancel_BP.Name = "Cancel_BP"
        Me.Cancel_BP.Size = New System.Drawing.Size(98, 23)
        Me.Cancel_BP.TabIndex = 19
        Me.Cancel_BP.Text = "Close"
        Me.Cancel_BP.UseVisualStyleBackColor = True
        Me.Cancel_BP.Visible = False
        '
        'Remove_module_BP
        '
        Me.Remove_module_BP.Location = New System.Drawing.Point(704, 369)
        Me.Remove_module_BP.Margin = New System.Windows.Forms.Padding(2)
        Me.Remove_module_BP.Name = "Remove_module_BP"
        Me.Remove_module_BP.Size = New System.Drawing.Size(98, 24)
        Me.Remove_module_BP.TabIndex = 18
        Me.Remove_module_BP.Text = "Remove module"
        Me.Remove_module_BP.UseVisualStyleBackColor = True
        Me.Remove_module_BP.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Expended_Cycle_TXT)
        Me.GroupBox1.Controls.Add(Me.StationOccuped_TXT)
        Me.GroupBox1.Controls.Add(Me.Minimum_Value)
        Me.GroupBox1.Controls.Add(Me.Default_Value)
        Me.GroupBox1.Controls.Add(Me.Length_Txt)
        Me.GroupBox1.Controls.Add(Me.Diagnostic_Size_Network)
        Me.GroupBox1.Controls.Add(Me.Parameter_Size_Network)
        Me.GroupBox1.Controls.Add(Me.Output_Size_Network)
        Me.GroupBox1.Controls.Add(Me.Input_Size_Network)
        Me.GroupBox1.Controls.Add(Me.Total_Module_Mounted)
        Me.GroupBox1.Controls.Add(Me.Output_Consumption_message)
        Me.GroupBox1.Controls.Add(Me.Input_Consumption_message)
        Me.GroupBox1.Location = New System.Drawing.Point(149, 240)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(1335, 97)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Message && Error Information"
        '
        'Expended_Cycle_TXT
        '
        Me.Expended_Cycle_TXT.AutoSize = True
        Me.Expended_Cycle_TXT.ForeColor = System.Drawing.Color.Green
        Me.Expended_Cycle_TXT.Location = New System.Drawing.Point(790, 36)
        Me.Expended_Cycle_TXT.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Expended_Cycle_TXT.Name = "Expended_Cycle_TXT"
        Me.Expended_Cycle_TXT.Size = New System.Drawing.Size(122, 13)
        Me.Expended_Cycle_TXT.TabIndex = 12
        Me.Expended_Cycle_TXT.Text = "Expended Cycle : Single"
        Me.Expended_Cycle_TXT.Visible = False
        '
        'StationOccuped_TXT
        '
        Me.StationOccuped_TXT.AutoSize = True
        Me.StationOccuped_TXT.ForeColor = System.Drawing.Color.Green
        Me.StationOccuped_TXT.Location = New System.Drawing.Point(790, 18)
        Me.StationOccuped_TXT.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.StationOccuped_TXT.Name = "StationOccuped_TXT"
        Me.StationOccuped_TXT.Size = New System.Drawing.Size(128, 13)
        Me.StationOccuped_TXT.TabIndex = 11
        Me.StationOccuped_TXT.Text = "STA Occupied : 1 Station"
        Me.StationOccuped_TXT.Visible = False
        '
        'Minimum_Value
        '
        Me.Minimum_Value.Location = New System.Drawing.Point(1042, 17)
        Me.Minimum_Value.Margin = New System.Windows.Forms.Padding(2)
        Me.Minimum_Value.Name = "Minimum_Value"
        Me.Minimum_Value.Size = New System.Drawing.Size(140, 68)
        Me.Minimum_Value.TabIndex = 8
        Me.Minimum_Value.Text = "Fill All With Minium Value"
        Me.Minimum_Value.UseVisualStyleBackColor = True
        Me.Minimum_Value.Visible = False
        '
        'Default_Value
        '
        Me.Default_Value.Location = New System.Drawing.Point(1186, 17)
        Me.Default_Value.Margin = New System.Windows.Forms.Padding(2)
        Me.Default_Value.Name = "Default_Value"
        Me.Default_Value.Size = New System.Drawing.Size(140, 68)
        Me.Default_Value.TabIndex = 7
        Me.Default_Value.Text = "Fill All With Default Value"
        Me.Default_Value.UseVisualStyleBackColor = True
        Me.Default_Value.Visible = False
        '
        'Length_Txt
        '
        Me.Length_Txt.AutoSize = True
        Me.Length_Txt.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Length_Txt.Location = New System.Drawing.Point(14, 75)
        Me.Length_Txt.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Length_Txt.Name = "Length_Txt"
        Me.Length_Txt.Size = New System.Drawing.Size(99, 13)
        Me.Length_Txt.TabIndex = 6
        Me.Length_Txt.Text = "Length (mm) : 0 mm"
        '
        'Diagnostic_Size_Network
        '
        Me.Diagnostic_Size_Network.AutoSize = True
        Me.Diagnostic_Size_Network.Location = New System.Drawing.Point(591, 73)
        Me.Diagnostic_Size_Network.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Diagnostic_Size_Network.Name = "Diagnostic_Size_Network"
        Me.Diagnostic_Size_Network.Size = New System.Drawing.Size(132, 13)
        Me.Diagnostic_Size_Network.TabIndex = 5
        Me.Diagnostic_Size_Network.Text = "Diagnostic Size (bytes) = 0"
        Me.Diagnostic_Size_Network.Visible = False
        '
        'Parameter_Size_Network
        '
        Me.Parameter_Size_Network.AutoSize = True
        Me.Parameter_Size_Network.Location = New System.Drawing.Point(591, 54)
        Me.Parameter_Size_Network.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Parameter_Size_Network.Name = "Parameter_Size_Network"
        Me.Parameter_Size_Network.Size = New System.Drawing.Size(135, 13)
        Me.Parameter_Size_Network.TabIndex = 4
        Me.Parameter_Size_Network.Text = "Parameters Size (bytes) = 0"
        Me.Parameter_Size_Network.Visible = False
        '
        'Output_Size_Network
        '
        Me.Output_Size_Network.AutoSize = True
        Me.Output_Size_Network.Location = New System.Drawing.Point(591, 36)
        Me.Output_Size_Network.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Output_Size_Network.Name = "Output_Size_Network"
        Me.Output_Size_Network.Size = New System.Drawing.Size(119, 13)
        Me.Output_Size_Network.TabIndex = 3
        Me.Output_Size_Network.Text = "Outputs Size (bytes) = 0"
        Me.Output_Size_Network.Visible = False
        '
        'Input_Size_Network
        '
        Me.Input_Size_Network.AutoSize = True
        Me.Input_Size_Network.Location = New System.Drawing.Point(591, 18)
        Me.Input_Size_Network.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Input_Size_Network.Name = "Input_Size_Network"
        Me.Input_Size_Network.Size = New System.Drawing.Size(111, 13)
        Me.Input_Size_Network.TabIndex = 2
        Me.Input_Size_Network.Text = "Inputs Size (bytes) = 0"
        Me.Input_Size_Network.Visible = False
        '
        'Total_Module_Mounted
        '
        Me.Total_Module_Mounted.AutoSize = True
        Me.Total_Module_Mounted.Location = New System.Drawing.Point(14, 56)
        Me.Total_Module_Mounted.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Total_Module_Mounted.Name = "Total_Module_Mounted"
        Me.Total_Module_Mounted.Size = New System.Drawing.Size(154, 13)
        Me.Total_Module_Mounted.TabIndex = 1
        Me.Total_Module_Mounted.Text = "Total Of Module(s) Mounted : 0"
        '
        'Output_Consumption_message
        '
        Me.Output_Consumption_message.AutoSize = True
        Me.Output_Consumption_message.Location = New System.Drawing.Point(14, 36)
        Me.Output_Consumption_message.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Output_Consumption_message.Name = "Output_Consumption_message"
        Me.Output_Consumption_message.Size = New System.Drawing.Size(151, 13)
        Me.Output_Consumption_message.TabIndex = 0
        Me.Output_Consumption_message.Text = "Output Consumption : No Error"
        '
        'Input_Consumption_message
        '
        Me.Input_Consumption_message.AutoSize = True
        Me.Input_Consumption_message.Location = New System.Drawing.Point(15, 18)
        Me.Input_Consumption_message.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Input_Consumption_message.Name = "Input_Consumption_message"
        Me.Input_Consumption_message.Size = New System.Drawing.Size(143, 13)
        Me.Input_Consumption_message.TabIndex = 0
        Me.Input_Consumption_message.Text = "Input Consumption : No Error"
        '
        'Timer_Alerte
        '
        Me.Timer_Alerte.Interval = 1000
        '
        'PictureBoxHeader
        '
        Me.PictureBoxHeader.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBoxHeader.Location = New System.Drawing.Point(149, 25)
        Me.PictureBoxHeader.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBoxHeader.Name = "PictureBoxHeader"
        Me.PictureBoxHeader.Size = New System.Drawing.Size(71, 183)
        Me.PictureBoxHeader.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxHeader.TabIndex = 14
        Me.PictureBoxHeader.TabStop = False
        '
        'SliceIO_Main
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.ClientSize = New System.Drawing.Size(1443, 804)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Module_Info_BP)
        Me.Controls.Add(Me.Cancel_BP)
        Me.Controls.Add(Me.Remove_module_BP)
        Me.Controls.Add(Me.Consumption_detail_GroupBox)
        Me.Controls.Add(Me.Hardware_Configuration_GroupBox)
        Me.Controls.Add(Me.LabelHeader)
        Me.Controls.Add(Me.PictureBoxHeader)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "SliceIO_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Slice I/O Configurator"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Hardware_Configuration_GroupBox.ResumeLayout(False)
        CType(Me.ModuleInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Consumption_detail_GroupBox.ResumeLayout(False)
        CType(Me.DataGrid_Conso, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBoxHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog_module As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SliceListMaterial As System.Windows.Forms.ImageList
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents LabelHeader As System.Windows.Forms.Label
    Friend WithEvents Hardware_Configuration_GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ModuleInfo As System.Windows.Forms.DataGridView
    Friend WithEvents Article_Number As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Designation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents I_L As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents I_S As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Consumption_detail_GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DataGrid_Conso As System.Windows.Forms.DataGridView
    Friend WithEvents ZONE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Total_Load_Consumption As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Total_Device_Consumption As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Module_Info_BP As System.Windows.Forms.Button
    Friend WithEvents Cancel_BP As System.Windows.Forms.Button
    Friend WithEvents Remove_module_BP As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Output_Consumption_message As System.Windows.Forms.Label
    Friend WithEvents Input_Consumption_message As System.Windows.Forms.Label
    Friend WithEvents Input_Size_Network As System.Windows.Forms.Label
    Friend WithEvents Total_Module_Mounted As System.Windows.Forms.Label
    Friend WithEvents Output_Size_Network As System.Windows.Forms.Label
    Friend WithEvents Diagnostic_Size_Network As System.Windows.Forms.Label
    Friend WithEvents Parameter_Size_Network As System.Windows.Forms.Label
    Friend WithEvents Length_Txt As System.Windows.Forms.Label
    Friend WithEvents Timer_Alerte As System.Windows.Forms.Timer
    Friend WithEvents Default_Value As System.Windows.Forms.Button
    Friend WithEvents Minimum_Value As System.Windows.Forms.Button
    Friend WithEvents PictureBoxHeader As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog_module As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ExportToCSVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StationOccuped_TXT As System.Windows.Forms.Label
    Friend WithEvents Expended_Cycle_TXT As System.Windows.Forms.Label
    Friend WithEvents ExportToPDFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportCCLinkToGXWork3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
End Class
