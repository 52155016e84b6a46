Partial Class RefreshDataExport
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RefreshDataExport))
        Me.BP_Exit = New System.Windows.Forms.Button()
        Me.BP_Export = New System.Windows.Forms.Button()
        Me.SaveFileDialogConfig = New System.Windows.Forms.SaveFileDialog()
        Me.SDT_Name = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BP_CopyPast = New System.Windows.Forms.Button()
        Me.RWw_StartAdress = New System.Windows.Forms.TextBox()
        Me.RWr_StartAdress = New System.Windows.Forms.TextBox()
        Me.RY_StartAdress = New System.Windows.Forms.TextBox()
        Me.RX_StartAdress = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ExportDeviceList_PDF = New System.Windows.Forms.CheckBox()
        Me.FX5Calculation = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.RWwStartAddress = New System.Windows.Forms.TextBox()
        Me.RWrStartAddress = New System.Windows.Forms.TextBox()
        Me.RyStartAddress = New System.Windows.Forms.TextBox()
        Me.RxStartAddress = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RWwHexaLabel = New System.Windows.Forms.Label()
        Me.RWrHexaLabel = New System.Windows.Forms.Label()
        Me.RyHexaLabel = New System.Windows.Forms.Label()
        Me.RxHexaLabel = New System.Windows.Forms.Label()
        Me.RWwDeviceType = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.RWrDeviceType = New System.Windows.Forms.ComboBox()
        Me.RyDeviceType = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RxDeviceType = New System.Windows.Forms.ComboBox()
        Me.Global_Label_Groupe_Name = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Global_Label_Name = New System.Windows.Forms.TextBox()
        Me.SaveFileDialog_Devices = New System.Windows.Forms.SaveFileDialog()
        Me.VariableLineNumber_Text = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.VariableLineNumber_label = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'BP_Exit
        '
        Me.BP_Exit.Location = New System.Drawing.Point(127, 348)
        Me.BP_Exit.Name = "BP_Exit"
        Me.BP_Exit.Size = New System.Drawing.Size(93, 37)
        Me.BP_Exit.TabIndex = 13
        Me.BP_Exit.Text = "Exit"
        Me.BP_Exit.UseVisualStyleBackColor = True
        '
        'BP_Export
        '
        Me.BP_Export.Location = New System.Drawing.Point(254, 347)
        Me.BP_Export.Name = "BP_Export"
        Me.BP_Export.Size = New System.Drawing.Size(93, 38)
        Me.BP_Export.TabIndex = 12
        Me.BP_Export.Text = "Export to GXW3"
        Me.BP_Export.UseVisualStyleBackColor = True
        '
        'SDT_Name
        '
        Me.SDT_Name.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.SDT_Name.Location = New System.Drawing.Point(168, 11)
        Me.SDT_Name.Name = "SDT_Name"
        Me.SDT_Name.Size = New System.Drawing.Size(240, 20)
        Me.SDT_Name.TabIndex = 1
        Me.SDT_Name.Text = "NZ2FT_Station1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(48, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Structure (SDT) Name :"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BP_CopyPast)
        Me.GroupBox1.Controls.Add(Me.RWw_StartAdress)
        Me.GroupBox1.Controls.Add(Me.RWr_StartAdress)
        Me.GroupBox1.Controls.Add(Me.RY_StartAdress)
        Me.GroupBox1.Controls.Add(Me.RX_StartAdress)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.ExportDeviceList_PDF)
        Me.GroupBox1.Controls.Add(Me.FX5Calculation)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.RWwStartAddress)
        Me.GroupBox1.Controls.Add(Me.RWrStartAddress)
        Me.GroupBox1.Controls.Add(Me.RyStartAddress)
        Me.GroupBox1.Controls.Add(Me.RxStartAddress)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.RWwHexaLabel)
        Me.GroupBox1.Controls.Add(Me.RWrHexaLabel)
        Me.GroupBox1.Controls.Add(Me.RyHexaLabel)
        Me.GroupBox1.Controls.Add(Me.RxHexaLabel)
        Me.GroupBox1.Controls.Add(Me.RWwDeviceType)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.RWrDeviceType)
        Me.GroupBox1.Controls.Add(Me.RyDeviceType)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.RxDeviceType)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.GroupBox1.Location = New System.Drawing.Point(26, 143)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(399, 198)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Refresh Setting"
        '
        'BP_CopyPast
        '
        Me.BP_CopyPast.Location = New System.Drawing.Point(349, 12)
        Me.BP_CopyPast.Name = "BP_CopyPast"
        Me.BP_CopyPast.Size = New System.Drawing.Size(41, 23)
        Me.BP_CopyPast.TabIndex = 21
        Me.BP_CopyPast.Text = "Copy"
        Me.BP_CopyPast.UseVisualStyleBackColor = True
        '
        'RWw_StartAdress
        '
        Me.RWw_StartAdress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RWw_StartAdress.Location = New System.Drawing.Point(281, 117)
        Me.RWw_StartAdress.Name = "RWw_StartAdress"
        Me.RWw_StartAdress.Size = New System.Drawing.Size(50, 20)
        Me.RWw_StartAdress.TabIndex = 20
        Me.RWw_StartAdress.Text = "0000"
        '
        'RWr_StartAdress
        '
        Me.RWr_StartAdress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RWr_StartAdress.Location = New System.Drawing.Point(280, 90)
        Me.RWr_StartAdress.Name = "RWr_StartAdress"
        Me.RWr_StartAdress.Size = New System.Drawing.Size(50, 20)
        Me.RWr_StartAdress.TabIndex = 19
        Me.RWr_StartAdress.Text = "0000"
        '
        'RY_StartAdress
        '
        Me.RY_StartAdress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RY_StartAdress.Location = New System.Drawing.Point(281, 63)
        Me.RY_StartAdress.Name = "RY_StartAdress"
        Me.RY_StartAdress.Size = New System.Drawing.Size(50, 20)
        Me.RY_StartAdress.TabIndex = 18
        Me.RY_StartAdress.Text = "0000"
        '
        'RX_StartAdress
        '
        Me.RX_StartAdress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RX_StartAdress.Location = New System.Drawing.Point(281, 36)
        Me.RX_StartAdress.Name = "RX_StartAdress"
        Me.RX_StartAdress.Size = New System.Drawing.Size(50, 20)
        Me.RX_StartAdress.TabIndex = 17
        Me.RX_StartAdress.Text = "0000"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label14.Location = New System.Drawing.Point(216, 120)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 13)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "RWw Area :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label13.Location = New System.Drawing.Point(221, 93)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 13)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "RWr Area :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label12.Location = New System.Drawing.Point(230, 66)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 13)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "Ry Area :"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label11.Location = New System.Drawing.Point(230, 39)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Rx Area :"
        '
        'ExportDeviceList_PDF
        '
        Me.ExportDeviceList_PDF.AutoSize = True
        Me.ExportDeviceList_PDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ExportDeviceList_PDF.Location = New System.Drawing.Point(22, 178)
        Me.ExportDeviceList_PDF.Name = "ExportDeviceList_PDF"
        Me.ExportDeviceList_PDF.Size = New System.Drawing.Size(142, 17)
        Me.ExportDeviceList_PDF.TabIndex = 14
        Me.ExportDeviceList_PDF.Text = "Export Device List (PDF)"
        Me.ExportDeviceList_PDF.UseVisualStyleBackColor = True
        '
        'FX5Calculation
        '
        Me.FX5Calculation.AutoSize = True
        Me.FX5Calculation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.FX5Calculation.Location = New System.Drawing.Point(22, 155)
        Me.FX5Calculation.Name = "FX5Calculation"
        Me.FX5Calculation.Size = New System.Drawing.Size(252, 17)
        Me.FX5Calculation.TabIndex = 16
        Me.FX5Calculation.Text = "FX5 PLC Type  ( For Octal Address Calculation )"
        Me.FX5Calculation.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(267, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 12)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "CC-link Allocation"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(61, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 12)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Devic Type"
        '
        'RWwStartAddress
        '
        Me.RWwStartAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RWwStartAddress.Location = New System.Drawing.Point(123, 113)
        Me.RWwStartAddress.Name = "RWwStartAddress"
        Me.RWwStartAddress.Size = New System.Drawing.Size(80, 20)
        Me.RWwStartAddress.TabIndex = 11
        Me.RWwStartAddress.Text = "0"
        '
        'RWrStartAddress
        '
        Me.RWrStartAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RWrStartAddress.Location = New System.Drawing.Point(123, 86)
        Me.RWrStartAddress.Name = "RWrStartAddress"
        Me.RWrStartAddress.Size = New System.Drawing.Size(80, 20)
        Me.RWrStartAddress.TabIndex = 9
        Me.RWrStartAddress.Text = "0"
        '
        'RyStartAddress
        '
        Me.RyStartAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RyStartAddress.Location = New System.Drawing.Point(123, 59)
        Me.RyStartAddress.Name = "RyStartAddress"
        Me.RyStartAddress.Size = New System.Drawing.Size(80, 20)
        Me.RyStartAddress.TabIndex = 7
        Me.RyStartAddress.Text = "0"
        '
        'RxStartAddress
        '
        Me.RxStartAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RxStartAddress.Location = New System.Drawing.Point(123, 31)
        Me.RxStartAddress.Name = "RxStartAddress"
        Me.RxStartAddress.Size = New System.Drawing.Size(80, 20)
        Me.RxStartAddress.TabIndex = 5
        Me.RxStartAddress.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(133, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 12)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Start Address"
        '
        'RWwHexaLabel
        '
        Me.RWwHexaLabel.AutoSize = True
        Me.RWwHexaLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RWwHexaLabel.Location = New System.Drawing.Point(332, 120)
        Me.RWwHexaLabel.Name = "RWwHexaLabel"
        Me.RWwHexaLabel.Size = New System.Drawing.Size(34, 13)
        Me.RWwHexaLabel.TabIndex = 11
        Me.RWwHexaLabel.Text = "RWw"
        '
        'RWrHexaLabel
        '
        Me.RWrHexaLabel.AutoSize = True
        Me.RWrHexaLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RWrHexaLabel.Location = New System.Drawing.Point(332, 93)
        Me.RWrHexaLabel.Name = "RWrHexaLabel"
        Me.RWrHexaLabel.Size = New System.Drawing.Size(29, 13)
        Me.RWrHexaLabel.TabIndex = 10
        Me.RWrHexaLabel.Text = "RWr"
        '
        'RyHexaLabel
        '
        Me.RyHexaLabel.AutoSize = True
        Me.RyHexaLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RyHexaLabel.Location = New System.Drawing.Point(332, 66)
        Me.RyHexaLabel.Name = "RyHexaLabel"
        Me.RyHexaLabel.Size = New System.Drawing.Size(20, 13)
        Me.RyHexaLabel.TabIndex = 9
        Me.RyHexaLabel.Text = "Ry"
        '
        'RxHexaLabel
        '
        Me.RxHexaLabel.AutoSize = True
        Me.RxHexaLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RxHexaLabel.Location = New System.Drawing.Point(332, 39)
        Me.RxHexaLabel.Name = "RxHexaLabel"
        Me.RxHexaLabel.Size = New System.Drawing.Size(20, 13)
        Me.RxHexaLabel.TabIndex = 8
        Me.RxHexaLabel.Text = "Rx"
        '
        'RWwDeviceType
        '
        Me.RWwDeviceType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RWwDeviceType.FormattingEnabled = True
        Me.RWwDeviceType.Items.AddRange(New Object() {"D", "W", "R", "ZR", "RD"})
        Me.RWwDeviceType.Location = New System.Drawing.Point(60, 112)
        Me.RWwDeviceType.Name = "RWwDeviceType"
        Me.RWwDeviceType.Size = New System.Drawing.Size(55, 21)
        Me.RWwDeviceType.TabIndex = 10
        Me.RWwDeviceType.Text = "W"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label4.Location = New System.Drawing.Point(19, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "RWw"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label5.Location = New System.Drawing.Point(19, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "RWr"
        '
        'RWrDeviceType
        '
        Me.RWrDeviceType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RWrDeviceType.FormattingEnabled = True
        Me.RWrDeviceType.Items.AddRange(New Object() {"D", "W", "R", "ZR", "RD"})
        Me.RWrDeviceType.Location = New System.Drawing.Point(60, 85)
        Me.RWrDeviceType.Name = "RWrDeviceType"
        Me.RWrDeviceType.Size = New System.Drawing.Size(55, 21)
        Me.RWrDeviceType.TabIndex = 8
        Me.RWrDeviceType.Text = "W"
        '
        'RyDeviceType
        '
        Me.RyDeviceType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RyDeviceType.FormattingEnabled = True
        Me.RyDeviceType.Items.AddRange(New Object() {"Y", "M", "L", "B", "D", "W", "R", "ZR", "RD"})
        Me.RyDeviceType.Location = New System.Drawing.Point(60, 58)
        Me.RyDeviceType.Name = "RyDeviceType"
        Me.RyDeviceType.Size = New System.Drawing.Size(55, 21)
        Me.RyDeviceType.TabIndex = 6
        Me.RyDeviceType.Text = "Y"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label3.Location = New System.Drawing.Point(19, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Ry"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label1.Location = New System.Drawing.Point(19, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Rx"
        '
        'RxDeviceType
        '
        Me.RxDeviceType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RxDeviceType.FormattingEnabled = True
        Me.RxDeviceType.ItemHeight = 13
        Me.RxDeviceType.Items.AddRange(New Object() {"X", "M", "L", "B", "D", "W", "R", "ZR", "RD"})
        Me.RxDeviceType.Location = New System.Drawing.Point(60, 31)
        Me.RxDeviceType.Name = "RxDeviceType"
        Me.RxDeviceType.Size = New System.Drawing.Size(55, 21)
        Me.RxDeviceType.TabIndex = 4
        Me.RxDeviceType.Text = "X"
        '
        'Global_Label_Groupe_Name
        '
        Me.Global_Label_Groupe_Name.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Global_Label_Groupe_Name.Location = New System.Drawing.Point(168, 37)
        Me.Global_Label_Groupe_Name.Name = "Global_Label_Groupe_Name"
        Me.Global_Label_Groupe_Name.Size = New System.Drawing.Size(240, 20)
        Me.Global_Label_Groupe_Name.TabIndex = 2
        Me.Global_Label_Groupe_Name.Text = "Global_NZ2FT"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(31, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(135, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Global Label Group Name :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label8.Location = New System.Drawing.Point(38, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(103, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Global Label Name :"
        '
        'Global_Label_Name
        '
        Me.Global_Label_Name.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Global_Label_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Global_Label_Name.Location = New System.Drawing.Point(143, 16)
        Me.Global_Label_Name.Name = "Global_Label_Name"
        Me.Global_Label_Name.Size = New System.Drawing.Size(239, 20)
        Me.Global_Label_Name.TabIndex = 3
        Me.Global_Label_Name.Text = "Station1"
        '
        'VariableLineNumber_Text
        '
        Me.VariableLineNumber_Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.VariableLineNumber_Text.Location = New System.Drawing.Point(143, 42)
        Me.VariableLineNumber_Text.Name = "VariableLineNumber_Text"
        Me.VariableLineNumber_Text.Size = New System.Drawing.Size(100, 20)
        Me.VariableLineNumber_Text.TabIndex = 15
        Me.VariableLineNumber_Text.Text = "1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.VariableLineNumber_label)
        Me.GroupBox2.Controls.Add(Me.VariableLineNumber_Text)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Global_Label_Name)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.GroupBox2.Location = New System.Drawing.Point(26, 65)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(399, 75)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Global Label Setting"
        '
        'VariableLineNumber_label
        '
        Me.VariableLineNumber_label.AutoSize = True
        Me.VariableLineNumber_label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.VariableLineNumber_label.Location = New System.Drawing.Point(6, 43)
        Me.VariableLineNumber_label.Name = "VariableLineNumber_label"
        Me.VariableLineNumber_label.Size = New System.Drawing.Size(135, 13)
        Me.VariableLineNumber_label.TabIndex = 16
        Me.VariableLineNumber_label.Text = "Global Label Line Number :"
        '
        'RefreshDataExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(479, 400)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Global_Label_Groupe_Name)
        Me.Controls.Add(Me.SDT_Name)
        Me.Controls.Add(Me.BP_Export)
        Me.Controls.Add(Me.BP_Exit)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "RefreshDataExport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Export Configuration to GX Works 3 Refresh Data (XML Format)"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
