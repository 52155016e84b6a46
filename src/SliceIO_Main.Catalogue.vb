' Resets the configurator form and loads a fixed catalogue of 29 modules into the objects the form
' works from. Initialisation_Data relabels the ListView1 palette, clears the mount counter, flags
' and header label, and stops header sorting on ModuleInfo and DataGrid_Conso. It also seeds
' DataGrid_Conso with a read-only ZONE 1 row and inserts a Boolean check column into ModuleInfo.
' It then fills each catalogue object field by field: currents, article number, names and type
' codes, plus, for I/O modules, per-protocol sizes, register counts, two defaults and an XML_Name.
' It takes no input and returns nothing.
Partial Public Class SliceIO_Main
    Inherits Form


    ''' <summary>
    ''' Runs top to bottom with no branches, so an exception part way, such as a missing grid
    ''' column, stops it and leaves every later catalogue block unfilled. The grid steps are not
    ''' idempotent: each call appends another ZONE 1 row and inserts another check column at index
    ''' 5, so the grid setup holds only for a single call on fresh grids.
    ''' </summary>
    Public Sub Initialisation_Data()
        ' The export menu entry starts disabled, and nothing in this method turns it back on.
        ExportCCLinkToGXWork3ToolStripMenuItem.Enabled = False
        'INITIALISE LES MODULES DISPONIBLES
        ListView1.Items(0).Text = "NZ2FT-PBV" + vbCrLf + "(PROFIBUS)"
        ' vbCrLf is a carriage return and line feed, so each label shows the module
        ' name on its first line and the network or description below. Indices 0 to 5 are the head
        ' modules and 6 to 28 the I/O modules, in the order of the index table further down. The
        ' list must already hold at least 29 items, or Items(n) throws
        ' ArgumentOutOfRangeException.
        ListView1.Items(1).Text = "NZ2FT-MT" + vbCrLf + "(MODBUS/TCP)"
        ListView1.Items(2).Text = "NZ2FT-EIP" + vbCrLf + "(ETHERNET IP)"
        ListView1.Items(3).Text = "NZ2FT-GN" + vbCrLf + "(CCLINK TSN)"
        ListView1.Items(4).Text = "NZ2FT-PN" + vbCrLf + "(PROFINET)"
        ListView1.Items(5).Text = "NZ2FT-BT" + vbCrLf + "(CCLINK V1.11/V2.0)"
        ' Items 6 to 11 carry the "Source" input and output labels and items 20 to 25 the matching
        ' "Sink" labels. The analog, counter, encoder, power supply and AC input modules sit at 12
        ' to 19, and the relay, thermocouple and serial modules at 26 to 28.
        ListView1.Items(6).Text = "NZ2FTS4-4DE" + vbCrLf + "(4 Digital Inputs Source)"
        ListView1.Items(7).Text = "NZ2FTS3-8DE" + vbCrLf + "(8 Digital Inputs Source)"
        ListView1.Items(8).Text = "NZ2FTS1-16DE" + vbCrLf + "(16 Digital Inputs Source)"
        ListView1.Items(9).Text = "NZ2FTS4-4TE" + vbCrLf + "(4 Digital Outputs Source)"
        ListView1.Items(10).Text = "NZ2FTS2-8TE" + vbCrLf + "(8 Digital Outputs Source)"
        ' This label has a second vbCrLf inside the description, so item 11 shows on three lines
        ' where the others show on two.
        ListView1.Items(11).Text = "NZ2FTS1-16TE" + vbCrLf + "(16 Digital " + vbCrLf + "Outputs Source)"
        ListView1.Items(12).Text = "NZ2FTS-60AD4" + vbCrLf + "(4ch analog input module)"
        ListView1.Items(13).Text = "NZ2FTS-60DA4" + vbCrLf + "(4ch analog output module)"
        ListView1.Items(14).Text = "NZ2FTS-60RD4" + vbCrLf + "(4ch analog temperature input module RTD)"
        ListView1.Items(15).Text = "NZ2FTS-D62P2" + vbCrLf + "(2ch counter input module)"
        ListView1.Items(16).Text = "NZ2FTS-D66D1" + vbCrLf + "(1ch absolute encoder module)"
        ListView1.Items(17).Text = "NZ2FTPDI" + vbCrLf + "(Extension power supply input module)"
        ListView1.Items(18).Text = "NZ2FTPDO" + vbCrLf + "(Extension power supply output module)"
        ListView1.Items(19).Text = "NZ2FTS2-4A" + vbCrLf + "(4 input  110 to 230VAC)"
        ListView1.Items(20).Text = "NZ2FTS4-4D" + vbCrLf + "(4 Digital Inputs Sink)"
        ListView1.Items(21).Text = "NZ2FTS3-8D" + vbCrLf + "(8 Digital Inputs Sink)"
        ListView1.Items(22).Text = "NZ2FTS1-16D" + vbCrLf + "(16 Digital Inputs Sink)"
        ListView1.Items(23).Text = "NZ2FTS4-4T" + vbCrLf + "(4 Digital Outputs Sink)"
        ListView1.Items(24).Text = "NZ2FTS2-8T" + vbCrLf + "(8 Digital Outputs Sink)"
        ListView1.Items(25).Text = "NZ2FTS1-16T" + vbCrLf + "(16 Digital Outputs Sink)"
        ListView1.Items(26).Text = "NZ2FTS3-4R" + vbCrLf + "(4 Contact/Relay outputs)"
        ListView1.Items(27).Text = "NZ2FTS-60TD4" + vbCrLf + "(4ch analog temperature input module (Thermocouple)"
        ListView1.Items(28).Text = "NZ2FT-C24" + vbCrLf + "(Serial Communication Module  1xRs232 1xRS422/RS485)"
        'FIN DE L' INITIALISATION DES INFO

        'INIT DES VARIABLES A ZERO/RIEN

        Jeton_Info = False
        ' Close_Detection and Jeton_Info, set just above, both start False, and the method gives
        ' them no other value.
        Close_Detection = False
        ' The label text and Compteur_Module are both set to zero here. If the reset count
        ' changes, both lines must change together or the display disagrees with the counter.
        Total_Module_Mounted.Text = "Total Of Module(s) Mounted : 0"
        Compteur_Module = 0
        ' Emplacement_Module_X returns to the head picture's right edge along with the counter.
        Emplacement_Module_X = PictureBoxHeader.Location.X + PictureBoxHeader.Width
        ' An empty string leaves the header label blank after the reset.
        LabelHeader.Text = ""

        ' NotSortable removes header-click sorting on ModuleInfo's first five columns, so rows
        ' keep the order in which code adds them and row indices stay in step with that order.
        ' These lines need ModuleInfo to already have at least five columns, otherwise Columns(n)
        ' throws ArgumentOutOfRangeException.
        ModuleInfo.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        ModuleInfo.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        ModuleInfo.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        ModuleInfo.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        ModuleInfo.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable

        ' Applies the same lock to DataGrid_Conso, which must hold at least three columns before
        ' this point.
        DataGrid_Conso.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGrid_Conso.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGrid_Conso.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable

        ' Rows.Add appends one row with "ZONE 1" in column 0 and zero in columns 1 and 2. It
        ' becomes row 0 only when the grid was empty, which the ReadOnly lines below rely on. A
        ' second call of the method appends another ZONE 1 row at index 1 and re-locks row 0
        ' instead.
        DataGrid_Conso.Rows.Add("ZONE 1", 0, 0)

        ' ReadOnly blocks edits made by the user in the grid, but code can still write these three
        ' cells through Value, so this row's values change only from code.
        DataGrid_Conso.Item(0, 0).ReadOnly = True
        DataGrid_Conso.Item(1, 0).ReadOnly = True
        DataGrid_Conso.Item(2, 0).ReadOnly = True


        ' ThreeState False limits the cells to two states. FalseValue False and TrueValue True
        ' make a checked or unchecked cell carry a Boolean rather than a CheckState value.
        Dim dataGridCheck As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn With {
        .HeaderText = "Fill With Default Value",
        .ThreeState = False,
        .CellTemplate = New DataGridViewCheckBoxCell(),
        .FalseValue = False,
        .TrueValue = True,
        .FlatStyle = FlatStyle.Standard
    }
        ' Insert at index 5 needs a column count of at least 5. With exactly five columns the new
        ' column goes last; with more, the old column 5 and those after it shift one place right.
        ModuleInfo.Columns.Insert(5, dataGridCheck)
        ' Columns(5) now refers to the check column just inserted. This line must stay after the
        ' Insert, or it would lock whichever column held index 5 before.
        ModuleInfo.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        ' 0=NZ2FT_PBV
        '1=NZ2FT_MT
        '2=NZ2FT_EIP
        '3=NZ2FT_GN
        '4=NZ2FT_PN
        '5=NZ2FT_BT
        '6=NZ2FTS4_4DE
        '7=NZ2FTS3_8DE
        '8=NZ2FTS1_16DE
        '9=NZ2FTS4_4TE
        '10=NZ2FTS2_8TE
        '11=NZ2FTS1_16TE
        '12=NZ2FTS_60AD4
        '13=NZ2FTS_60DA4
        '14=NZ2FTS_60RD4
        '15=NZ2FTS_D62P2
        '16=NZ2FTS_D66D1
        '17=NZ2FTPDI
        '18=NZ2FTPDO
        '19=22 NZ2FTS2_4A
        '20=26 NZ2FTS4_4D
        '21=27 NZ2FTS3_8D
        '22=28 NZ2FTS1_16D
        '23=29 NZ2FTS4_4T
        '24=30 NZ2FTS2_8T
        '25=31 NZ2FTS1_16T
        '26=32 NZ2FTS3_4R
        '27=33 NZ2FTS_60TD4
        '28=34 C-24
        '==========0123456789012345678901234567890123456789012345678901234567890
        '==========         1         2         3         4         5         6
        'CONFIGURATION DES DIFF DE HEADER
        'Added Explain Module
        '==========================================NZ2FT-PBV==================================================================
        NZ2FT_PBV.I_sys = 100 'in MA
        ' For each of the six head modules only I_sys is non-zero, and I_in, I_out, I_s and I_l
        ' are set to zero explicitly rather than left unassigned.
        NZ2FT_PBV.I_in = 0 'in MA
        NZ2FT_PBV.I_out = 0   'in MA
        NZ2FT_PBV.I_s = 0 'in MA
        NZ2FT_PBV.I_l = 0 'in MA
        NZ2FT_PBV.Article_Number = "473222"
        NZ2FT_PBV.Module_Designation = "Profibus Head module"
        NZ2FT_PBV.Module_Name = "NZ2FT-PBV"
        ' Module_Type 0 is set on the six head objects and on no I/O module in this method, so it
        ' is the value that separates heads from the rest of the catalogue.
        NZ2FT_PBV.Module_Type = 0 'Head module
        ' Lenght is assigned only on the six head objects, each with 60; the I/O module blocks
        ' below do not set it.
        NZ2FT_PBV.Lenght = 60

        '==========================================NZ2FT-MT===================================================================
        NZ2FT_MT.I_sys = 112 'in MA
        ' Uses the same head layout as NZ2FT_PBV: one system current, four zero currents, identity
        ' strings, type 0 and Lenght 60. Only the I_sys value, article number and names differ
        ' between head blocks.
        NZ2FT_MT.I_in = 0 'in MA
        NZ2FT_MT.I_out = 0   'in MA
        NZ2FT_MT.I_s = 0 'in MA
        NZ2FT_MT.I_l = 0 'in MA
        NZ2FT_MT.Article_Number = "473223"
        NZ2FT_MT.Module_Designation = "Modbus TCP Head Module"
        NZ2FT_MT.Module_Name = "NZ2FT-MT"
        NZ2FT_MT.Module_Type = 0 'Head module
        NZ2FT_MT.Lenght = 60

        '==========================================NZ2FT-EIP===================================================================
        NZ2FT_EIP.I_sys = 256 'in MA
        ' NZ2FT_EIP's I_sys of 256, set just above, is the largest head current in the catalogue;
        ' NZ2FT_BT's 85 is the smallest.
        NZ2FT_EIP.I_in = 0 'in MA
        NZ2FT_EIP.I_out = 0   'in MA
        NZ2FT_EIP.I_s = 0 'in MA
        NZ2FT_EIP.I_l = 0 'in MA
        NZ2FT_EIP.Article_Number = "472981"
        NZ2FT_EIP.Module_Designation = "Ethernet/IP Head Module"
        NZ2FT_EIP.Module_Name = "NZ2FT-EIP"
        NZ2FT_EIP.Module_Type = 0 'Head module
        NZ2FT_EIP.Lenght = 60

        '==========================================NZ2FT-GN===================================================================
        NZ2FT_GN.I_sys = 140 'in MA
        ' Heads set no Defaut_Value, protocol size, register count or XML_Name fields in this
        ' method, unlike the I/O modules below.
        NZ2FT_GN.I_in = 0 'in MA
        NZ2FT_GN.I_out = 0  'in MA
        NZ2FT_GN.I_s = 0 'in MA
        NZ2FT_GN.I_l = 0 'in MA
        NZ2FT_GN.Article_Number = "584037"
        NZ2FT_GN.Module_Designation = "CC-Link IE TSN Head Module"
        NZ2FT_GN.Module_Name = "NZ2FT-GN"
        NZ2FT_GN.Module_Type = 0 'Head module
        NZ2FT_GN.Lenght = 60

        '==========================================NZ2FT-PN===================================================================
        NZ2FT_PN.I_sys = 116 'in MA
        NZ2FT_PN.I_in = 0 'in MA
        NZ2FT_PN.I_out = 0  'in MA
        NZ2FT_PN.I_s = 0 'in MA
        NZ2FT_PN.I_l = 0 'in MA
        NZ2FT_PN.Article_Number = "584039"
        NZ2FT_PN.Module_Designation = "Profinet Head Module"
        NZ2FT_PN.Module_Name = "NZ2FT-PN"
        NZ2FT_PN.Module_Type = 0 'Head module
        NZ2FT_PN.Lenght = 60

        '==========================================NZ2FT-BT===================================================================
        NZ2FT_BT.I_sys = 85 'in MA
        NZ2FT_BT.I_in = 0 'in MA
        NZ2FT_BT.I_out = 0  'in MA
        NZ2FT_BT.I_s = 0 'in MA
        NZ2FT_BT.I_l = 0 'in MA
        NZ2FT_BT.Article_Number = "584038"
        NZ2FT_BT.Module_Designation = "FieldBus CC-Link Head Module"
        NZ2FT_BT.Module_Name = "NZ2FT-BT"
        NZ2FT_BT.Module_Type = 0 'Head module
        NZ2FT_BT.Lenght = 60

        '==================================NODULE=============================NZ2FTS4_4DE==============================================
        '4 DIGITAL INPUT FROM SENSOR
        NZ2FTS4_4DE.Defaut_Value_IN = 760
        ' Input modules still assign Defaut_Value_OUT, here 0, so both default fields are set in
        ' each I/O block. At most one side is non-zero in each block except NZ2FTS1_16TE.
        NZ2FTS4_4DE.Defaut_Value_OUT = 0 'b0000
        ' I_sys is 15 on the I/O modules except the two extension power objects, which use 10. The
        ' module's own load goes in I_in for inputs or I_out for outputs, no block makes both
        ' non-zero, and I_s and I_l stay 0 throughout. Here 15 on I_sys plus 15 on I_in gives 30
        ' mA.
        NZ2FTS4_4DE.I_sys = 15 'in MA
        NZ2FTS4_4DE.I_in = 15 'in MA
        NZ2FTS4_4DE.I_out = 0   'in MA
        NZ2FTS4_4DE.I_s = 0 'in MA
        NZ2FTS4_4DE.I_l = 0 'in MA
        NZ2FTS4_4DE.Article_Number = "473224"
        NZ2FTS4_4DE.Module_Designation = "Digital input module, Input 4 points, 24VDC (2A per Ch, 8A Total) negative common input, 4-wire"
        NZ2FTS4_4DE.Module_Name = "NZ2FTS4-4DE"
        ' Module_Type 1 is shared by the digital inputs, the analog, RTD and thermocouple inputs,
        ' the counter, the encoder and NZ2FT_C24. So it alone does not tell digital from analog;
        ' Module_Type_TSN and Module_Type_BT make that split.
        NZ2FTS4_4DE.Module_Type = 1 'Digital
        ' The Profibus, Profinet, ModbusTCP and EIP groups each hold a setting, parameter,
        ' diagnostic, input process and output process size, in bytes per the trailing comments.
        ' In the Profibus group, setting is 24 for each I/O module and diagnostic is 32, except 0
        ' on NZ2FT_C24.
        NZ2FTS4_4DE.Setting_Data_Profibus = 24  '24 bytes
        NZ2FTS4_4DE.Parameter_Profibus = 56  '56 bytes
        NZ2FTS4_4DE.Diagnostic_Data_Profibus = 32   '32 bytes
        NZ2FTS4_4DE.Input_Process_Data_Profibus = 8  '8 bytes
        NZ2FTS4_4DE.Output_Process_Data_Profibus = 0
        ' The Profinet group repeats the Profibus setting, parameter and diagnostic values in
        ' every block. Process sizes differ only on the 4- and 8-point digital modules, which use
        ' 16 here against 8 in Profibus.
        NZ2FTS4_4DE.Setting_DataProfinet = 24  '24 bytes
        NZ2FTS4_4DE.ParameterProfinet = 56  '56 bytes
        NZ2FTS4_4DE.Diagnostic_DataProfinet = 32   '32 bytes
        NZ2FTS4_4DE.Input_Process_DataProfinet = 16  '16 bytes
        NZ2FTS4_4DE.Output_Process_DataProfinet = 0
        ' This is one of three blocks, with NZ2FTS2_4A and NZ2FTS4_4D, whose ModbusTCP setting
        ' size is 8; every other I/O module uses 24.
        NZ2FTS4_4DE.Setting_Data_ModbusTCP = 8  '8 bytes
        NZ2FTS4_4DE.Parameter_ModbusTCP = 56  '56 bytes
        NZ2FTS4_4DE.Diagnostic_Data_ModbusTCP = 32   '32 bytes
        NZ2FTS4_4DE.Input_Process_Data_ModbusTCP = 8  '8 bytes
        NZ2FTS4_4DE.Output_Process_Data_ModbusTCP = 0
        ' The W-prefixed ModbusTCP sizes equal the plain ones in every block except NZ2FT_C24.
        ' There the plain input and output sizes are 0 and the W sizes carry 128 each.
        NZ2FTS4_4DE.WInput_Process_Data_ModbusTCP = 8 '8 bytes
        NZ2FTS4_4DE.WOutput_Process_Data_ModbusTCP = 0
        ' The EIP group uses 32 for setting on each I/O module and a parameter size below the
        ' other groups' except on NZ2FT_C24. For digital modules the process size equals the point
        ' count in Module_Designation, here 4 against 8 in Profibus.
        NZ2FTS4_4DE.Setting_Data_EIP = 32  '32 bytes
        NZ2FTS4_4DE.Parameter_EIP = 32  '32 bytes
        NZ2FTS4_4DE.Diagnostic_Data_EIP = 32  '32 bytes
        NZ2FTS4_4DE.Input_Process_Data_EIP = 4
        NZ2FTS4_4DE.Output_Process_Data_EIP = 0
        ' The TSN setting, parameter and diagnostic sizes are 0 on each I/O module in this method.
        NZ2FTS4_4DE.Setting_Data_TSN = 0
        NZ2FTS4_4DE.Parameter_TSN = 0
        NZ2FTS4_4DE.Diagnostic_Data_TSN = 0
        ' The four Process_Data counts give one register kind per module: RX 16 for digital inputs
        ' and RY 16 for digital outputs. Analog modules and the encoder use RWr or RWw 4, while
        ' NZ2FTS_D62P2 and NZ2FT_C24 put 8 in both RWr and RWw. Here RX carries the whole count
        ' and the other three are 0.
        NZ2FTS4_4DE.Process_Data_RX = 16
        NZ2FTS4_4DE.Process_Data_RY = 0
        NZ2FTS4_4DE.Process_Data_RWr = 0
        NZ2FTS4_4DE.Process_Data_RWw = 0
        ' Module_Type_TSN and Module_Type_BT get the same code in every block that sets them. The
        ' codes are 1 digital input, 2 digital output including the relay, 3 analog, RTD,
        ' thermocouple and encoder input, 4 analog output, 5 counter and serial, and 0 extension
        ' power.
        NZ2FTS4_4DE.Module_Type_TSN = 1  'digital
        NZ2FTS4_4DE.Module_Type_BT = 1  'digital

        ' XML_Name repeats the object's own identifier, which is Module_Name with each hyphen
        ' turned into an underscore. The power modules have no hyphen, so their two strings are
        ' identical.
        NZ2FTS4_4DE.XML_Name = "NZ2FTS4_4DE"
        '==================================NODULE=============================NZ2FTS3_8DE==============================================
        '8 DIGITAL INPUT FROM SENSOR
        NZ2FTS3_8DE.Defaut_Value_IN = 772
        NZ2FTS3_8DE.Defaut_Value_OUT = 0 'b0000
        NZ2FTS3_8DE.I_sys = 15 'in MA
        ' NZ2FTS3_8DE keeps the 4-point block layout but draws 25 mA on I_in, against 15 for the
        ' 4-point and 55 for the 16-point source input.
        NZ2FTS3_8DE.I_in = 25 'in MA
        NZ2FTS3_8DE.I_out = 0   'in MA
        NZ2FTS3_8DE.I_s = 0 'in MA
        NZ2FTS3_8DE.I_l = 0 'in MA
        NZ2FTS3_8DE.Article_Number = "473225"
        NZ2FTS3_8DE.Module_Designation = "Digital input module, Input 8 points, 24VDC (2A per Ch, 8A Total) negative common input, 3-wire"
        NZ2FTS3_8DE.Module_Name = "NZ2FTS3-8DE"
        NZ2FTS3_8DE.Module_Type = 1 'Digital
        NZ2FTS3_8DE.Setting_Data_Profibus = 24  '24 bytes
        ' This parameter size of 88, like 56 on the 4-point and 24 on the 16-point input, is
        ' repeated in the Profinet and ModbusTCP groups. Only the EIP group uses its own figure,
        ' 64 in this block.
        NZ2FTS3_8DE.Parameter_Profibus = 88
        NZ2FTS3_8DE.Diagnostic_Data_Profibus = 32   '32 bytes
        NZ2FTS3_8DE.Input_Process_Data_Profibus = 8  '8 bytes
        NZ2FTS3_8DE.Output_Process_Data_Profibus = 0
        NZ2FTS3_8DE.Setting_DataProfinet = 24  '24 bytes
        NZ2FTS3_8DE.ParameterProfinet = 88
        NZ2FTS3_8DE.Diagnostic_DataProfinet = 32   '32 bytes
        NZ2FTS3_8DE.Input_Process_DataProfinet = 16  '16 bytes
        NZ2FTS3_8DE.Output_Process_DataProfinet = 0
        ' Unlike NZ2FTS4_4DE, this block's ModbusTCP setting size is 24, matching its Profibus and
        ' Profinet values.
        NZ2FTS3_8DE.Setting_Data_ModbusTCP = 24
        NZ2FTS3_8DE.Parameter_ModbusTCP = 88
        NZ2FTS3_8DE.Diagnostic_Data_ModbusTCP = 32   '32 bytes
        NZ2FTS3_8DE.Input_Process_Data_ModbusTCP = 8  '8 bytes
        NZ2FTS3_8DE.Output_Process_Data_ModbusTCP = 0
        NZ2FTS3_8DE.WInput_Process_Data_ModbusTCP = 8  '8 bytes
        NZ2FTS3_8DE.WOutput_Process_Data_ModbusTCP = 0
        NZ2FTS3_8DE.Setting_Data_EIP = 32  '32 bytes
        NZ2FTS3_8DE.Parameter_EIP = 64
        NZ2FTS3_8DE.Diagnostic_Data_EIP = 32
        NZ2FTS3_8DE.Input_Process_Data_EIP = 8
        NZ2FTS3_8DE.Output_Process_Data_EIP = 0
        NZ2FTS3_8DE.Setting_Data_TSN = 0
        NZ2FTS3_8DE.Parameter_TSN = 0
        NZ2FTS3_8DE.Diagnostic_Data_TSN = 0
        NZ2FTS3_8DE.Process_Data_RX = 16
        NZ2FTS3_8DE.Process_Data_RY = 0
        NZ2FTS3_8DE.Process_Data_RWr = 0
        NZ2FTS3_8DE.Process_Data_RWw = 0
        NZ2FTS3_8DE.Module_Type_TSN = 1  'digital
        NZ2FTS3_8DE.Module_Type_BT = 1  'digital

        NZ2FTS3_8DE.XML_Name = "NZ2FTS3_8DE"
        '==================================NODULE=============================NZ2FTS1_16DE==============================================
        '16 DIGITAL INPUT FROM SENSOR
        NZ2FTS1_16DE.Defaut_Value_IN = 15 '000F
        ' Defaut_Value_IN is 15 here, the same value set on NZ2FTS1_16D and on the IN side of
        ' NZ2FTS1_16TE.
        NZ2FTS1_16DE.Defaut_Value_OUT = 0 'b0000
        NZ2FTS1_16DE.I_sys = 15 'in MA
        NZ2FTS1_16DE.I_in = 55 'in MA
        NZ2FTS1_16DE.I_out = 0   'in MA
        NZ2FTS1_16DE.I_s = 0 'in MA
        NZ2FTS1_16DE.I_l = 0 'in MA
        NZ2FTS1_16DE.Article_Number = "473226"
        NZ2FTS1_16DE.Module_Designation = "Digital input module, Input 16 points, 24VDC (2A per Ch, 8A Total) negative common input, 1-wire"
        NZ2FTS1_16DE.Module_Name = "NZ2FTS1-16DE"
        NZ2FTS1_16DE.Module_Type = 1 'Digital
        NZ2FTS1_16DE.Setting_Data_Profibus = 24  '24 bytes
        NZ2FTS1_16DE.Parameter_Profibus = 24
        NZ2FTS1_16DE.Diagnostic_Data_Profibus = 32   '32 bytes
        ' The 16-point modules use 16 bytes of process data in Profibus, Profinet, ModbusTCP and
        ' EIP alike, so process size does not vary by protocol for them.
        NZ2FTS1_16DE.Input_Process_Data_Profibus = 16
        NZ2FTS1_16DE.Output_Process_Data_Profibus = 0
        NZ2FTS1_16DE.Setting_DataProfinet = 24  '24 bytes
        NZ2FTS1_16DE.ParameterProfinet = 24
        NZ2FTS1_16DE.Diagnostic_DataProfinet = 32   '32 bytes
        NZ2FTS1_16DE.Input_Process_DataProfinet = 16  '16 bytes
        NZ2FTS1_16DE.Output_Process_DataProfinet = 0
        NZ2FTS1_16DE.Setting_Data_ModbusTCP = 24
        NZ2FTS1_16DE.Parameter_ModbusTCP = 24
        NZ2FTS1_16DE.Diagnostic_Data_ModbusTCP = 32   '32 bytes
        NZ2FTS1_16DE.Input_Process_Data_ModbusTCP = 16  '16 bytes
        NZ2FTS1_16DE.Output_Process_Data_ModbusTCP = 0
        NZ2FTS1_16DE.WInput_Process_Data_ModbusTCP = 16 '16 bytes
        NZ2FTS1_16DE.WOutput_Process_Data_ModbusTCP = 0
        NZ2FTS1_16DE.Setting_Data_EIP = 32  '32 bytes
        ' Parameter_EIP is 0 on the four 16-point digital modules, while their Profibus, Profinet
        ' and ModbusTCP parameter sizes are 24.
        NZ2FTS1_16DE.Parameter_EIP = 0
        NZ2FTS1_16DE.Diagnostic_Data_EIP = 32
        NZ2FTS1_16DE.Input_Process_Data_EIP = 16
        NZ2FTS1_16DE.Output_Process_Data_EIP = 0
        NZ2FTS1_16DE.Setting_Data_TSN = 0
        NZ2FTS1_16DE.Parameter_TSN = 0
        NZ2FTS1_16DE.Diagnostic_Data_TSN = 0
        NZ2FTS1_16DE.Process_Data_RX = 16
        NZ2FTS1_16DE.Process_Data_RY = 0
        NZ2FTS1_16DE.Process_Data_RWr = 0
        NZ2FTS1_16DE.Process_Data_RWw = 0
        NZ2FTS1_16DE.Module_Type_TSN = 1  'digital
        NZ2FTS1_16DE.Module_Type_BT = 1  'digital

        NZ2FTS1_16DE.XML_Name = "NZ2FTS1_16DE"
        '==================================NODULE=============================NZ2FTS4_4TE==============================================
        '4 DIGITAL OUTPUT
        NZ2FTS4_4TE.Defaut_Value_IN = 0
        ' Output modules swap the default roles: Defaut_Value_IN is 0 and Defaut_Value_OUT carries
        ' the value. It is written in decimal with its hexadecimal form in the trailing comment,
        ' 2760 = 0xAC8.
        NZ2FTS4_4TE.Defaut_Value_OUT = 2760 'AC8
        NZ2FTS4_4TE.I_sys = 15 'in MA
        NZ2FTS4_4TE.I_in = 0 'in MA
        ' Load current moves to I_out for output modules and I_in stays 0; here 15 on I_sys plus
        ' 20 on I_out gives 35 mA.
        NZ2FTS4_4TE.I_out = 20  'in MA
        NZ2FTS4_4TE.I_s = 0 'in MA
        NZ2FTS4_4TE.I_l = 0 'in MA
        NZ2FTS4_4TE.Article_Number = "473227"
        NZ2FTS4_4TE.Module_Designation = "Digital output module, Output 4 points, 24VDC (0.5A per Ch, 2A total) transistor output (source type), 4-wire"
        NZ2FTS4_4TE.Module_Name = "NZ2FTS4-4TE"
        ' Module_Type 2 covers the digital outputs and NZ2FTS_60DA4, while the relay and AC
        ' modules get their own values, 6 and 5.
        NZ2FTS4_4TE.Module_Type = 2 'Digital
        NZ2FTS4_4TE.Setting_Data_Profibus = 24  '24 bytes
        NZ2FTS4_4TE.Parameter_Profibus = 32
        NZ2FTS4_4TE.Diagnostic_Data_Profibus = 32   '32 bytes
        NZ2FTS4_4TE.Input_Process_Data_Profibus = 0 '0 bytes
        ' Output process sizes mirror the input modules: 8 in Profibus, 16 in Profinet, 8 in both
        ' ModbusTCP fields and the point count, 4, in EIP.
        NZ2FTS4_4TE.Output_Process_Data_Profibus = 8
        NZ2FTS4_4TE.Setting_DataProfinet = 24  '24 bytes
        NZ2FTS4_4TE.ParameterProfinet = 32
        NZ2FTS4_4TE.Diagnostic_DataProfinet = 32   '32 bytes
        NZ2FTS4_4TE.Input_Process_DataProfinet = 0 '0 bytes
        NZ2FTS4_4TE.Output_Process_DataProfinet = 16
        NZ2FTS4_4TE.Setting_Data_ModbusTCP = 24
        NZ2FTS4_4TE.Parameter_ModbusTCP = 32
        NZ2FTS4_4TE.Diagnostic_Data_ModbusTCP = 32   '32 bytes
        NZ2FTS4_4TE.Input_Process_Data_ModbusTCP = 0
        NZ2FTS4_4TE.Output_Process_Data_ModbusTCP = 8
        NZ2FTS4_4TE.WInput_Process_Data_ModbusTCP = 0
        NZ2FTS4_4TE.WOutput_Process_Data_ModbusTCP = 8
        NZ2FTS4_4TE.Setting_Data_EIP = 32  '32 bytes
        ' Output modules with 4 or 8 points use 8 for Parameter_EIP against 32 in the other
        ' groups.
        NZ2FTS4_4TE.Parameter_EIP = 8
        NZ2FTS4_4TE.Diagnostic_Data_EIP = 32
        NZ2FTS4_4TE.Input_Process_Data_EIP = 0
        NZ2FTS4_4TE.Output_Process_Data_EIP = 4
        NZ2FTS4_4TE.Setting_Data_TSN = 0
        NZ2FTS4_4TE.Parameter_TSN = 0
        NZ2FTS4_4TE.Diagnostic_Data_TSN = 0
        NZ2FTS4_4TE.Process_Data_RX = 0
        ' RY 16 with RX, RWr and RWw at 0 marks a digital output in the register counts, the
        ' mirror of RX 16 on the input blocks.
        NZ2FTS4_4TE.Process_Data_RY = 16
        NZ2FTS4_4TE.Process_Data_RWr = 0
        NZ2FTS4_4TE.Process_Data_RWw = 0
        NZ2FTS4_4TE.Module_Type_TSN = 2  'digital
        NZ2FTS4_4TE.Module_Type_BT = 2  'digital

        NZ2FTS4_4TE.XML_Name = "NZ2FTS4_4TE"
        '==================================NODULE=============================NZ2FTS2_8TE==============================================
        '8 DIGITAL OUTPUT
        NZ2FTS2_8TE.Defaut_Value_IN = 0
        ' 4015 and its comment FAF give the same default in decimal and hexadecimal, and
        ' NZ2FTS2_8T below uses the identical value.
        NZ2FTS2_8TE.Defaut_Value_OUT = 4015 'FAF
        NZ2FTS2_8TE.I_sys = 15 'in MA
        NZ2FTS2_8TE.I_in = 0  'in MA
        ' The 8-point source output draws 35 mA on I_out, while the sink version NZ2FTS2_8T sets
        ' 25.
        NZ2FTS2_8TE.I_out = 35   'in MA
        NZ2FTS2_8TE.I_s = 0 'in MA
        NZ2FTS2_8TE.I_l = 0 'in MA
        NZ2FTS2_8TE.Article_Number = "473228"
        NZ2FTS2_8TE.Module_Designation = "Digital output module, Output 8 points, 24VDC (0.5A per Ch, 4A total) transistor output (source type), 2-wire"
        NZ2FTS2_8TE.Module_Name = "NZ2FTS2-8TE"
        NZ2FTS2_8TE.Module_Type = 2 'Digital
        NZ2FTS2_8TE.Setting_Data_Profibus = 24  '24 bytes
        NZ2FTS2_8TE.Parameter_Profibus = 32
        NZ2FTS2_8TE.Diagnostic_Data_Profibus = 32   '32 bytes
        NZ2FTS2_8TE.Input_Process_Data_Profibus = 0
        NZ2FTS2_8TE.Output_Process_Data_Profibus = 8
        NZ2FTS2_8TE.Setting_DataProfinet = 24  '24 bytes
        NZ2FTS2_8TE.ParameterProfinet = 32
        NZ2FTS2_8TE.Diagnostic_DataProfinet = 32   '32 bytes
        NZ2FTS2_8TE.Input_Process_DataProfinet = 0
        NZ2FTS2_8TE.Output_Process_DataProfinet = 16
        NZ2FTS2_8TE.Setting_Data_ModbusTCP = 24
        NZ2FTS2_8TE.Parameter_ModbusTCP = 32
        NZ2FTS2_8TE.Diagnostic_Data_ModbusTCP = 32   '32 bytes
        NZ2FTS2_8TE.Input_Process_Data_ModbusTCP = 0
        NZ2FTS2_8TE.Output_Process_Data_ModbusTCP = 8
        NZ2FTS2_8TE.WInput_Process_Data_ModbusTCP = 0
        NZ2FTS2_8TE.WOutput_Process_Data_ModbusTCP = 8
        NZ2FTS2_8TE.Setting_Data_EIP = 32  '32 bytes
        NZ2FTS2_8TE.Parameter_EIP = 8
        NZ2FTS2_8TE.Diagnostic_Data_EIP = 32
        NZ2FTS2_8TE.Input_Process_Data_EIP = 0
        NZ2FTS2_8TE.Output_Process_Data_EIP = 8
        NZ2FTS2_8TE.Setting_Data_TSN = 0
        NZ2FTS2_8TE.Parameter_TSN = 0
        NZ2FTS2_8TE.Diagnostic_Data_TSN = 0
        NZ2FTS2_8TE.Process_Data_RX = 0
        NZ2FTS2_8TE.Process_Data_RY = 16
        NZ2FTS2_8TE.Process_Data_RWr = 0
        NZ2FTS2_8TE.Process_Data_RWw = 0
        NZ2FTS2_8TE.Module_Type_TSN = 2  'digital
        NZ2FTS2_8TE.Module_Type_BT = 2  'digital

        NZ2FTS2_8TE.XML_Name = "NZ2FTS2_8TE"
        '==================================NODULE=============================NZ2FTS1_16TE==============================================
        '16 DIGITAL OUTPUT
        NZ2FTS1_16TE.Defaut_Value_IN = 15 '00F
        ' NZ2FTS1_16TE is the one output block with a non-zero Defaut_Value_IN, 15. It sits next
        ' to a Defaut_Value_OUT of 8020, which is 0x1F54 as the comment gives.
        NZ2FTS1_16TE.Defaut_Value_OUT = 8020 '1F54
        NZ2FTS1_16TE.I_sys = 15 'in MA
        NZ2FTS1_16TE.I_in = 0 'in MA
        ' This I_out of 25 lies between the 20 of the 4-point source output and the 35 of the
        ' 8-point one.
        NZ2FTS1_16TE.I_out = 25  'in MA
        NZ2FTS1_16TE.I_s = 0 'in MA
        NZ2FTS1_16TE.I_l = 0 'in MA
        NZ2FTS1_16TE.Article_Number = "473229"
        NZ2FTS1_16TE.Module_Designation = "Digital output module, Output 16 points, 24VDC (0.5A per Ch, 8A Total) transistor output (source type), 1-wire"
        NZ2FTS1_16TE.Module_Name = "NZ2FTS1-16TE"
        NZ2FTS1_16TE.Module_Type = 2 'Digital
        NZ2FTS1_16TE.Setting_Data_Profibus = 24  '24 bytes
        NZ2FTS1_16TE.Parameter_Profibus = 24
        NZ2FTS1_16TE.Diagnostic_Data_Profibus = 32   '32 bytes
        NZ2FTS1_16TE.Input_Process_Data_Profibus = 0 '0 bytes
        ' Output process data is 16 bytes in all four protocol groups, the same uniform size as on
        ' the 16-point inputs.
        NZ2FTS1_16TE.Output_Process_Data_Profibus = 16
        NZ2FTS1_16TE.Setting_DataProfinet = 24  '24 bytes
        NZ2FTS1_16TE.ParameterProfinet = 24
        NZ2FTS1_16TE.Diagnostic_DataProfinet = 32   '32 bytes
        NZ2FTS1_16TE.Input_Process_DataProfinet = 0
        NZ2FTS1_16TE.Output_Process_DataProfinet = 16
        NZ2FTS1_16TE.Setting_Data_ModbusTCP = 24
        NZ2FTS1_16TE.Parameter_ModbusTCP = 24
        NZ2FTS1_16TE.Diagnostic_Data_ModbusTCP = 32   '32 bytes
        NZ2FTS1_16TE.Input_Process_Data_ModbusTCP = 0
        NZ2FTS1_16TE.Output_Process_Data_ModbusTCP = 16
        NZ2FTS1_16TE.WInput_Process_Data_ModbusTCP = 0
        NZ2FTS1_16TE.WOutput_Process_Data_ModbusTCP = 16
        NZ2FTS1_16TE.Setting_Data_EIP = 32
        NZ2FTS1_16TE.Parameter_EIP = 0
        NZ2FTS1_16TE.Diagnostic_Data_EIP = 32
        NZ2FTS1_16TE.Input_Process_Data_EIP = 0
        NZ2FTS1_16TE.Output_Process_Data_EIP = 16
        NZ2FTS1_16TE.Setting_Data_TSN = 0
        NZ2FTS1_16TE.Parameter_TSN = 0
        NZ2FTS1_16TE.Diagnostic_Data_TSN = 0
        NZ2FTS1_16TE.Process_Data_RX = 0
        NZ2FTS1_16TE.Process_Data_RY = 16
        NZ2FTS1_16TE.Process_Data_RWr = 0
        NZ2FTS1_16TE.Process_Data_RWw = 0
        NZ2FTS1_16TE.Module_Type_TSN = 2  'digital
        NZ2FTS1_16TE.Module_Type_BT = 2  'digital

        NZ2FTS1_16TE.XML_Name = "NZ2FTS1_16TE"
        '==================================NODULE=============================NZ2FTS_60AD4==============================================
        '4ch analog input module
        NZ2FTS_60AD4.Defaut_Value_IN = 775
        NZ2FTS_60AD4.Defaut_Value_OUT = 0 'b0000
        NZ2FTS_60AD4.I_sys = 15 'in MA
        NZ2FTS_60AD4.I_in = 20 'in MA
        NZ2FTS_60AD4.I_out = 0   'in MA
        NZ2FTS_60AD4.I_s = 0 'in MA
        NZ2FTS_60AD4.I_l = 0 'in MA
        NZ2FTS_60AD4.Article_Number = "473230"
        NZ2FTS_60AD4.Module_Designation = "Analog input module, 4ch analog input module, current or voltage mode"
        NZ2FTS_60AD4.Module_Name = "NZ2FTS-60AD4"
        ' The analog input uses Module_Type 1 like the digital inputs, and its TSN and BT codes of
        ' 3 below keep it apart from them.
        NZ2FTS_60AD4.Module_Type = 1 'Analog
        NZ2FTS_60AD4.Setting_Data_Profibus = 24  '24 bytes
        NZ2FTS_60AD4.Parameter_Profibus = 72
        NZ2FTS_60AD4.Diagnostic_Data_Profibus = 32   '32 bytes
        ' The analog sizes are 64 bytes of input process data in all four groups, with no
        ' 8-versus-16 split as on the small digital modules.
        NZ2FTS_60AD4.Input_Process_Data_Profibus = 64
        NZ2FTS_60AD4.Output_Process_Data_Profibus = 0
        NZ2FTS_60AD4.Setting_DataProfinet = 24  '24 bytes
        NZ2FTS_60AD4.ParameterProfinet = 72
        NZ2FTS_60AD4.Diagnostic_DataProfinet = 32   '32 bytes
        NZ2FTS_60AD4.Input_Process_DataProfinet = 64
        NZ2FTS_60AD4.Output_Process_DataProfinet = 0
        NZ2FTS_60AD4.Setting_Data_ModbusTCP = 24
        NZ2FTS_60AD4.Parameter_ModbusTCP = 72
        NZ2FTS_60AD4.Diagnostic_Data_ModbusTCP = 32   '32 bytes
        NZ2FTS_60AD4.Input_Process_Data_ModbusTCP = 64
        NZ2FTS_60AD4.Output_Process_Data_ModbusTCP = 0
        NZ2FTS_60AD4.WInput_Process_Data_ModbusTCP = 64
        NZ2FTS_60AD4.WOutput_Process_Data_ModbusTCP = 0
        NZ2FTS_60AD4.Setting_Data_EIP = 32   '32 bytes
        ' The EIP parameter size is 48, against 72 in the other three groups.
        NZ2FTS_60AD4.Parameter_EIP = 48
        NZ2FTS_60AD4.Diagnostic_Data_EIP = 32
        NZ2FTS_60AD4.Input_Process_Data_EIP = 64
        NZ2FTS_60AD4.Output_Process_Data_EIP = 0
        NZ2FTS_60AD4.Setting_Data_TSN = 0
        NZ2FTS_60AD4.Parameter_TSN = 0
        NZ2FTS_60AD4.Diagnostic_Data_TSN = 0
        NZ2FTS_60AD4.Process_Data_RX = 0
        NZ2FTS_60AD4.Process_Data_RY = 0
        ' RWr 4 carries the analog input in the register counts, while RX and RY stay 0.
        NZ2FTS_60AD4.Process_Data_RWr = 4
        NZ2FTS_60AD4.Process_Data_RWw = 0
        NZ2FTS_60AD4.Module_Type_TSN = 3  'analog
        NZ2FTS_60AD4.Module_Type_BT = 3  'analog

        NZ2FTS_60AD4.XML_Name = "NZ2FTS_60AD4"
        '==================================NODULE=============================NZ2FTS_60DA4==============================================
        ' analog output module
        NZ2FTS_60DA4.Defaut_Value_IN = 0
        ' 455 and the comment 1C7 are one default value in two bases, and the analog output sets
        ' only the OUT side.
        NZ2FTS_60DA4.Defaut_Value_OUT = 455 '1C7
        NZ2FTS_60DA4.I_sys = 15 'in MA
        NZ2FTS_60DA4.I_in = 0  'in MA
        ' 40 mA on I_out is the highest I_out in the catalogue, above the 35 of NZ2FTS2_8TE.
        NZ2FTS_60DA4.I_out = 40   'in MA
        NZ2FTS_60DA4.I_s = 0 'in MA
        NZ2FTS_60DA4.I_l = 0 'in MA
        NZ2FTS_60DA4.Article_Number = "473231"
        NZ2FTS_60DA4.Module_Designation = "Analog output module, 4ch analog output module, current or voltage mode"
        NZ2FTS_60DA4.Module_Name = "NZ2FTS-60DA4"
        ' The analog output shares Module_Type 2 with the digital outputs, while its code 4 on
        ' Module_Type_TSN and Module_Type_BT is set on no other block.
        NZ2FTS_60DA4.Module_Type = 2 'analog
        NZ2FTS_60DA4.Setting_Data_Profibus = 24  '24 bytes
        NZ2FTS_60DA4.Parameter_Profibus = 120  '120 bytes
        NZ2FTS_60DA4.Diagnostic_Data_Profibus = 32   '32 bytes
        NZ2FTS_60DA4.Input_Process_Data_Profibus = 0
        ' Output process data is 64 bytes in every group, mirroring NZ2FTS_60AD4's input sizes.
        NZ2FTS_60DA4.Output_Process_Data_Profibus = 64
        NZ2FTS_60DA4.Setting_DataProfinet = 24  '24 bytes
        NZ2FTS_60DA4.ParameterProfinet = 120  '120 bytes
        NZ2FTS_60DA4.Diagnostic_DataProfinet = 32   '32 bytes
        NZ2FTS_60DA4.Input_Process_DataProfinet = 0
        NZ2FTS_60DA4.Output_Process_DataProfinet = 64
        NZ2FTS_60DA4.Setting_Data_ModbusTCP = 24
        NZ2FTS_60DA4.Parameter_ModbusTCP = 120    '120 bytes
        NZ2FTS_60DA4.Diagnostic_Data_ModbusTCP = 32   '32 bytes
        NZ2FTS_60DA4.Input_Process_Data_ModbusTCP = 0
        NZ2FTS_60DA4.Output_Process_Data_ModbusTCP = 64
        NZ2FTS_60DA4.WInput_Process_Data_ModbusTCP = 0
        NZ2FTS_60DA4.WOutput_Process_Data_ModbusTCP = 64
        NZ2FTS_60DA4.Setting_Data_EIP = 32   '32 bytes
        ' Parameter_EIP is 96, against 120 in the other three groups.
        NZ2FTS_60DA4.Parameter_EIP = 96
        NZ2FTS_60DA4.Diagnostic_Data_EIP = 32
        NZ2FTS_60DA4.Input_Process_Data_EIP = 0
        NZ2FTS_60DA4.Output_Process_Data_EIP = 64
        NZ2FTS_60DA4.Setting_Data_TSN = 0
        NZ2FTS_60DA4.Parameter_TSN = 0
        NZ2FTS_60DA4.Diagnostic_Data_TSN = 0
        NZ2FTS_60DA4.Process_Data_RX = 0
        NZ2FTS_60DA4.Process_Data_RY = 0
        NZ2FTS_60DA4.Process_Data_RWr = 0
        ' RWw 4 is the write-side register count for this module, and RWr stays 0.
        NZ2FTS_60DA4.Process_Data_RWw = 4
        NZ2FTS_60DA4.Module_Type_TSN = 4  'analog
        NZ2FTS_60DA4.Module_Type_BT = 4  'analog

        NZ2FTS_60DA4.XML_Name = "NZ2FTS_60DA4"
        '==================================NODULE=============================NZ2FTS_60RD4==============================================
        'analog input temperature RTD
        NZ2FTS_60RD4.Defaut_Value_IN = 0
        ' Both default values are 0 for the RTD input, as for NZ2FTS_60TD4 and NZ2FTS2_4A.
        NZ2FTS_60RD4.Defaut_Value_OUT = 0
        NZ2FTS_60RD4.I_sys = 15 'in MA
        NZ2FTS_60RD4.I_in = 20  'in MA
        NZ2FTS_60RD4.I_out = 0   'in MA
        NZ2FTS_60RD4.I_s = 0 'in MA
        NZ2FTS_60RD4.I_l = 0 'in MA
        NZ2FTS_60RD4.Article_Number = "473233"
        NZ2FTS_60RD4.Module_Designation = "Analog input module, 4ch analog temperature input module (RTD)"
        NZ2FTS_60RD4.Module_Name = "NZ2FTS-60RD4"
        NZ2FTS_60RD4.Module_Type = 1 'analog
        NZ2FTS_60RD4.Setting_Data_Profibus = 24  '24 bytes
        ' The 248-byte parameter size, shared with NZ2FTS_60TD4, appears in the Profibus, Profinet
        ' and ModbusTCP groups, while EIP uses 224 for both modules.
        NZ2FTS_60RD4.Parameter_Profibus = 248  '248 bytes
        NZ2FTS_60RD4.Diagnostic_Data_Profibus = 32   '32 bytes
        NZ2FTS_60RD4.Input_Process_Data_Profibus = 64  '64 bytes
        NZ2FTS_60RD4.Output_Process_Data_Profibus = 0
        NZ2FTS_60RD4.Setting_DataProfinet = 24  '24 bytes
        NZ2FTS_60RD4.ParameterProfinet = 248  '248 bytes
        NZ2FTS_60RD4.Diagnostic_DataProfinet = 32   '32 bytes
        NZ2FTS_60RD4.Input_Process_DataProfinet = 64  '64 bytes
        NZ2FTS_60RD4.Output_Process_DataProfinet = 0
        NZ2FTS_60RD4.Setting_Data_ModbusTCP = 24
        NZ2FTS_60RD4.Parameter_ModbusTCP = 248   '248 bytes
        NZ2FTS_60RD4.Diagnostic_Data_ModbusTCP = 32   '32 bytes
        NZ2FTS_60RD4.Input_Process_Data_ModbusTCP = 64  '64 bytes
        NZ2FTS_60RD4.Output_Process_Data_ModbusTCP = 0
        NZ2FTS_60RD4.WInput_Process_Data_ModbusTCP = 64 '64 bytes
        NZ2FTS_60RD4.WOutput_Process_Data_ModbusTCP = 0
        NZ2FTS_60RD4.Setting_Data_EIP = 32  '32 bytes
        NZ2FTS_60RD4.Parameter_EIP = 224
        NZ2FTS_60RD4.Diagnostic_Data_EIP = 32
        NZ2FTS_60RD4.Input_Process_Data_EIP = 64
        NZ2FTS_60RD4.Output_Process_Data_EIP = 0
        NZ2FTS_60RD4.Setting_Data_TSN = 0
        NZ2FTS_60RD4.Parameter_TSN = 0
        NZ2FTS_60RD4.Diagnostic_Data_TSN = 0
        NZ2FTS_60RD4.Process_Data_RX = 0
        NZ2FTS_60RD4.Process_Data_RY = 0
        ' Has the same register shape as NZ2FTS_60AD4: RWr 4, the rest 0, and codes 3 below.
        NZ2FTS_60RD4.Process_Data_RWr = 4
        NZ2FTS_60RD4.Process_Data_RWw = 0
        NZ2FTS_60RD4.Module_Type_TSN = 3   'analog
        NZ2FTS_60RD4.Module_Type_BT = 3  'analog

        NZ2FTS_60RD4.XML_Name = "NZ2FTS_60RD4"
        '==================================NODULE=============================NZ2FTS_D62P2==============================================
        'High-speed counter module
        NZ2FTS_D62P2.Defaut_Value_IN = 785
        ' Apart from NZ2FT_C24, the counter module is the only block whose process sizes are
        ' non-zero in both directions, 96 in and 96 out for every group.
        NZ2FTS_D62P2.Defaut_Value_OUT = 0
        NZ2FTS_D62P2.I_sys = 15 'in MA
        ' Only I_in carries the load, 30 mA, even though the module has output process data as
        ' well.
        NZ2FTS_D62P2.I_in = 30  'in MA
        NZ2FTS_D62P2.I_out = 0   'in MA
        NZ2FTS_D62P2.I_s = 0 'in MA
        NZ2FTS_D62P2.I_l = 0 'in MA
        NZ2FTS_D62P2.Article_Number = "473232"
        NZ2FTS_D62P2.Module_Designation = "High-speed counter module, 2ch counter input module"
        NZ2FTS_D62P2.Module_Name = "NZ2FTS-D62P2"
        NZ2FTS_D62P2.Module_Type = 1 'analog
        NZ2FTS_D62P2.Setting_Data_Profibus = 24  '24 bytes
        ' 344 bytes is the largest parameter size in the catalogue, and the EIP group uses 320.
        NZ2FTS_D62P2.Parameter_Profibus = 344  '344 bytes
        NZ2FTS_D62P2.Diagnostic_Data_Profibus = 32   '32 bytes
        NZ2FTS_D62P2.Input_Process_Data_Profibus = 96  '96 bytes
        NZ2FTS_D62P2.Output_Process_Data_Profibus = 96  '96 bytes
        NZ2FTS_D62P2.Setting_DataProfinet = 24  '24 bytes
        NZ2FTS_D62P2.ParameterProfinet = 344  '344 bytes
        NZ2FTS_D62P2.Diagnostic_DataProfinet = 32   '32 bytes
        NZ2FTS_D62P2.Input_Process_DataProfinet = 96  '96 bytes
        NZ2FTS_D62P2.Output_Process_DataProfinet = 96
        NZ2FTS_D62P2.Setting_Data_ModbusTCP = 24  '24 bytes
        NZ2FTS_D62P2.Parameter_ModbusTCP = 344   '344 bytes
        NZ2FTS_D62P2.Diagnostic_Data_ModbusTCP = 32   '32 bytes
        NZ2FTS_D62P2.Input_Process_Data_ModbusTCP = 96  '96 bytes
        NZ2FTS_D62P2.Output_Process_Data_ModbusTCP = 96
        NZ2FTS_D62P2.WInput_Process_Data_ModbusTCP = 96 '96 bytes
        NZ2FTS_D62P2.WOutput_Process_Data_ModbusTCP = 96
        NZ2FTS_D62P2.Setting_Data_EIP = 32   '32 bytes
        NZ2FTS_D62P2.Parameter_EIP = 320
        NZ2FTS_D62P2.Diagnostic_Data_EIP = 32
        NZ2FTS_D62P2.Input_Process_Data_EIP = 96
        NZ2FTS_D62P2.Output_Process_Data_EIP = 96
        NZ2FTS_D62P2.Setting_Data_TSN = 0
        NZ2FTS_D62P2.Parameter_TSN = 0
        NZ2FTS_D62P2.Diagnostic_Data_TSN = 0
        NZ2FTS_D62P2.Process_Data_RX = 0
        NZ2FTS_D62P2.Process_Data_RY = 0
        ' Both RWr and RWw are 8, twice the analog count of 4, and the code 5 below is shared only
        ' with NZ2FT_C24.
        NZ2FTS_D62P2.Process_Data_RWr = 8
        NZ2FTS_D62P2.Process_Data_RWw = 8
        NZ2FTS_D62P2.Module_Type_TSN = 5   'analog
        NZ2FTS_D62P2.Module_Type_BT = 5  'analog

        NZ2FTS_D62P2.XML_Name = "NZ2FTS_D62P2"
        '==================================NODULE=============================NZ2FTS_D66D1==============================================
        'absolute-value encoder module
        NZ2FTS_D66D1.Defaut_Value_IN = 785
        ' The encoder repeats the counter's Defaut_Value_IN of 785 and its currents of 15 on I_sys
        ' and 30 on I_in.
        NZ2FTS_D66D1.Defaut_Value_OUT = 0
        NZ2FTS_D66D1.I_sys = 15 'in MA
        NZ2FTS_D66D1.I_in = 30  'in MA
        NZ2FTS_D66D1.I_out = 0   'in MA
        NZ2FTS_D66D1.I_s = 0 'in MA
        NZ2FTS_D66D1.I_l = 0 'in MA
        NZ2FTS_D66D1.Article_Number = "473236"
        NZ2FTS_D66D1.Module_Designation = "Absolute encoder module, 1ch absolute encoder module"
        NZ2FTS_D66D1.Module_Name = "NZ2FTS-D66D1"
        NZ2FTS_D66D1.Module_Type = 1 'analog
        NZ2FTS_D66D1.Setting_Data_Profibus = 24  '24 bytes
        NZ2FTS_D66D1.Parameter_Profibus = 88 '88 bytes
        NZ2FTS_D66D1.Diagnostic_Data_Profibus = 32   '32 bytes
        ' Input process data is 48 bytes in Profibus, Profinet and ModbusTCP, while EIP below uses
        ' 24, half of that.
        NZ2FTS_D66D1.Input_Process_Data_Profibus = 48  '48 bytes
        NZ2FTS_D66D1.Output_Process_Data_Profibus = 0
        NZ2FTS_D66D1.Setting_DataProfinet = 24  '24 bytes
        NZ2FTS_D66D1.ParameterProfinet = 88  '88 bytes
        NZ2FTS_D66D1.Diagnostic_DataProfinet = 32   '32 bytes
        NZ2FTS_D66D1.Input_Process_DataProfinet = 48  '48 bytes
        NZ2FTS_D66D1.Output_Process_DataProfinet = 0
        NZ2FTS_D66D1.Setting_Data_ModbusTCP = 24
        NZ2FTS_D66D1.Parameter_ModbusTCP = 88    '88 bytes
        NZ2FTS_D66D1.Diagnostic_Data_ModbusTCP = 32   '32 bytes
        NZ2FTS_D66D1.Input_Process_Data_ModbusTCP = 48  '48 bytes
        NZ2FTS_D66D1.Output_Process_Data_ModbusTCP = 0
        NZ2FTS_D66D1.WInput_Process_Data_ModbusTCP = 48 '48 bytes
        NZ2FTS_D66D1.WOutput_Process_Data_ModbusTCP = 0
        NZ2FTS_D66D1.Setting_Data_EIP = 32   '32 bytes
        NZ2FTS_D66D1.Parameter_EIP = 64
        NZ2FTS_D66D1.Diagnostic_Data_EIP = 32
        NZ2FTS_D66D1.Input_Process_Data_EIP = 24
        NZ2FTS_D66D1.Output_Process_Data_EIP = 0
        NZ2FTS_D66D1.Setting_Data_TSN = 0
        NZ2FTS_D66D1.Parameter_TSN = 0
        NZ2FTS_D66D1.Diagnostic_Data_TSN = 0
        NZ2FTS_D66D1.Process_Data_RX = 0
        NZ2FTS_D66D1.Process_Data_RY = 0
        ' RWr 4 and the codes of 3 group the encoder with the analog inputs.
        NZ2FTS_D66D1.Process_Data_RWr = 4
        NZ2FTS_D66D1.Process_Data_RWw = 0
        NZ2FTS_D66D1.Module_Type_TSN = 3   'analog
        NZ2FTS_D66D1.Module_Type_BT = 3  'analog

        NZ2FTS_D66D1.XML_Name = "NZ2FTS_D66D1"
        '==================================NODULE=============================NZ2FTPDI==============================================
        'Extension power supply input module
        NZ2FTPDI.Defaut_Value_IN = 10
        ' The extension power input block sets only defaults, currents, identity strings and the
        ' three type codes. No protocol size, register count or Lenght is assigned to it here.
        NZ2FTPDI.Defaut_Value_OUT = 0
        ' 10 mA on I_sys with 0 on I_in and I_out; the two power modules are the only I/O objects
        ' below 15 on I_sys.
        NZ2FTPDI.I_sys = 10 'in MA
        NZ2FTPDI.I_in = 0  'in MA
        NZ2FTPDI.I_out = 0   'in MA
        NZ2FTPDI.I_s = 0 'in MA
        NZ2FTPDI.I_l = 0 'in MA
        NZ2FTPDI.Article_Number = "473235"
        NZ2FTPDI.Module_Designation = "Extension power supply module, Extension power supply input module"
        NZ2FTPDI.Module_Name = "NZ2FTPDI"
        ' Module_Type 3 here and 4 on NZ2FTPDO are given to no other module, and both power
        ' modules get 0 for Module_Type_TSN and Module_Type_BT.
        NZ2FTPDI.Module_Type = 3 'Extension power supply
        NZ2FTPDI.Module_Type_TSN = 0
        NZ2FTPDI.Module_Type_BT = 0


        NZ2FTPDI.XML_Name = "NZ2FTPDI"
        '==================================NODULE=============================NZ2FTPDO==============================================
        'Extension power supply output module
        NZ2FTPDO.Defaut_Value_IN = 10
        NZ2FTPDO.Defaut_Value_OUT = 0
        ' Has the same layout and currents as NZ2FTPDI, differing in article number, names and
        ' Module_Type.
        NZ2FTPDO.I_sys = 10 'in MA
        NZ2FTPDO.I_in = 0  'in MA
        NZ2FTPDO.I_out = 0   'in MA
        NZ2FTPDO.I_s = 0 'in MA
        NZ2FTPDO.I_l = 0 'in MA
        NZ2FTPDO.Article_Number = "473234"
        NZ2FTPDO.Module_Designation = "Extension power supply module, Extension power supply output module"
        NZ2FTPDO.Module_Name = "NZ2FTPDO"
        NZ2FTPDO.Module_Type = 4 'Extension power supply
        NZ2FTPDO.Module_Type_TSN = 0
        NZ2FTPDO.Module_Type_BT = 0


        NZ2FTPDO.XML_Name = "NZ2FTPDO"

        '==================================NODULE=============================NZ2FTS2_4A==============================================
        '4 DIGITAL INPUT FROM SENSOR
        NZ2FTS2_4A.Defaut_Value_IN = 0
        ' Both defaults are 0 here and I_in is 0 too, so I_sys, 15, is this block's only non-zero
        ' current.
        NZ2FTS2_4A.Defaut_Value_OUT = 0 'b0000
        NZ2FTS2_4A.I_sys = 15 'in MA
        NZ2FTS2_4A.I_in = 0 'in MA
        NZ2FTS2_4A.I_out = 0   'in MA
        NZ2FTS2_4A.I_s = 0 'in MA
        NZ2FTS2_4A.I_l = 0 'in MA
        NZ2FTS2_4A.Article_Number = "584219"
        NZ2FTS2_4A.Module_Designation = "2-wire digital input module for 110 to 230VAC with 4 input points"
        NZ2FTS2_4A.Module_Name = "NZ2FTS2-4A"
        ' Module_Type 5 is set on no other block, yet the codes of 1 below class it with the
        ' digital inputs. Its sizes match NZ2FTS4_4DE in every group.
        NZ2FTS2_4A.Module_Type = 5 'Digital
        NZ2FTS2_4A.Setting_Data_Profibus = 24  '24 bytes
        NZ2FTS2_4A.Parameter_Profibus = 56  '56 bytes
        NZ2FTS2_4A.Diagnostic_Data_Profibus = 32   '32 bytes
        NZ2FTS2_4A.Input_Process_Data_Profibus = 8  '8 bytes
        NZ2FTS2_4A.Output_Process_Data_Profibus = 0
        NZ2FTS2_4A.Setting_DataProfinet = 24  '24 bytes
        NZ2FTS2_4A.ParameterProfinet = 56  '56 bytes
        NZ2FTS2_4A.Diagnostic_DataProfinet = 32   '32 bytes
        NZ2FTS2_4A.Input_Process_DataProfinet = 16  '16 bytes
        NZ2FTS2_4A.Output_Process_DataProfinet = 0
        NZ2FTS2_4A.Setting_Data_ModbusTCP = 8  '8 bytes
        NZ2FTS2_4A.Parameter_ModbusTCP = 56  '56 bytes
        NZ2FTS2_4A.Diagnostic_Data_ModbusTCP = 32   '32 bytes
        NZ2FTS2_4A.Input_Process_Data_ModbusTCP = 8  '8 bytes
        NZ2FTS2_4A.Output_Process_Data_ModbusTCP = 0
        NZ2FTS2_4A.WInput_Process_Data_ModbusTCP = 8 '8 bytes
        NZ2FTS2_4A.WOutput_Process_Data_ModbusTCP = 0
        NZ2FTS2_4A.Setting_Data_EIP = 32  '32 bytes
        NZ2FTS2_4A.Parameter_EIP = 32  '32 bytes
        NZ2FTS2_4A.Diagnostic_Data_EIP = 32  '32 bytes
        NZ2FTS2_4A.Input_Process_Data_EIP = 4
        NZ2FTS2_4A.Output_Process_Data_EIP = 0
        NZ2FTS2_4A.Setting_Data_TSN = 0
        NZ2FTS2_4A.Parameter_TSN = 0
        NZ2FTS2_4A.Diagnostic_Data_TSN = 0
        NZ2FTS2_4A.Process_Data_RX = 16
        NZ2FTS2_4A.Process_Data_RY = 0
        NZ2FTS2_4A.Process_Data_RWr = 0
        NZ2FTS2_4A.Process_Data_RWw = 0
        NZ2FTS2_4A.Module_Type_TSN = 1  'digital
        NZ2FTS2_4A.Module_Type_BT = 1  'digital

        NZ2FTS2_4A.XML_Name = "NZ2FTS2_4A"
        '==================================NODULE=============================NZ2FTS4_4D==============================================
        '4 DIGITAL INPUT FROM SENSOR
        NZ2FTS4_4D.Defaut_Value_IN = 762
        ' The sink input blocks from here to NZ2FTS1_16D copy the sizes and currents of the
        ' matching source blocks. What changes is the identity strings and, for the 4- and 8-point
        ' ones, Defaut_Value_IN, here 762 against 760.
        NZ2FTS4_4D.Defaut_Value_OUT = 0 'b0000
        NZ2FTS4_4D.I_sys = 15 'in MA
        NZ2FTS4_4D.I_in = 15 'in MA
        NZ2FTS4_4D.I_out = 0   'in MA
        NZ2FTS4_4D.I_s = 0 'in MA
        NZ2FTS4_4D.I_l = 0 'in MA
        NZ2FTS4_4D.Article_Number = "584040"
        NZ2FTS4_4D.Module_Designation = "Digital input module, Input 4 points, 24VDC (2A per Ch, 8A Total) positive common input, 4-wire"
        NZ2FTS4_4D.Module_Name = "NZ2FTS4-4D"
        NZ2FTS4_4D.Module_Type = 1 'Digital
        NZ2FTS4_4D.Setting_Data_Profibus = 24  '24 bytes
        NZ2FTS4_4D.Parameter_Profibus = 56  '56 bytes
        NZ2FTS4_4D.Diagnostic_Data_Profibus = 32   '32 bytes
        NZ2FTS4_4D.Input_Process_Data_Profibus = 8  '8 bytes
        NZ2FTS4_4D.Output_Process_Data_Profibus = 0
        NZ2FTS4_4D.Setting_DataProfinet = 24  '24 bytes
        NZ2FTS4_4D.ParameterProfinet = 56  '56 bytes
        NZ2FTS4_4D.Diagnostic_DataProfinet = 32   '32 bytes
        NZ2FTS4_4D.Input_Process_DataProfinet = 16  '16 bytes
        NZ2FTS4_4D.Output_Process_DataProfinet = 0
        NZ2FTS4_4D.Setting_Data_ModbusTCP = 8  '8 bytes
        NZ2FTS4_4D.Parameter_ModbusTCP = 56  '56 bytes
        NZ2FTS4_4D.Diagnostic_Data_ModbusTCP = 32   '32 bytes
        NZ2FTS4_4D.Input_Process_Data_ModbusTCP = 8  '8 bytes
        NZ2FTS4_4D.Output_Process_Data_ModbusTCP = 0
        NZ2FTS4_4D.WInput_Process_Data_ModbusTCP = 8 '8 bytes
        NZ2FTS4_4D.WOutput_Process_Data_ModbusTCP = 0
        NZ2FTS4_4D.Setting_Data_EIP = 32  '32 bytes
        NZ2FTS4_4D.Parameter_EIP = 32  '32 bytes
        NZ2FTS4_4D.Diagnostic_Data_EIP = 32  '32 bytes
        NZ2FTS4_4D.Input_Process_Data_EIP = 4
        NZ2FTS4_4D.Output_Process_Data_EIP = 0
        NZ2FTS4_4D.Setting_Data_TSN = 0
        NZ2FTS4_4D.Parameter_TSN = 0
        NZ2FTS4_4D.Diagnostic_Data_TSN = 0
        NZ2FTS4_4D.Process_Data_RX = 16
        NZ2FTS4_4D.Process_Data_RY = 0
        NZ2FTS4_4D.Process_Data_RWr = 0
        NZ2FTS4_4D.Process_Data_RWw = 0
        NZ2FTS4_4D.Module_Type_TSN = 1  'digital
        NZ2FTS4_4D.Module_Type_BT = 1  'digital

        NZ2FTS4_4D.XML_Name = "NZ2FTS4_4D"
        '==================================NODULE=============================NZ2FTS3_8D==============================================
        '8 DIGITAL INPUT FROM SENSOR
        NZ2FTS3_8D.Defaut_Value_IN = 770
        ' Defaut_Value_IN is 770 here, against 772 on NZ2FTS3_8DE, and the rest of the block
        ' matches the source version.
        NZ2FTS3_8D.Defaut_Value_OUT = 0 'b0000
        NZ2FTS3_8D.I_sys = 15 'in MA
        NZ2FTS3_8D.I_in = 25 'in MA
        NZ2FTS3_8D.I_out = 0   'in MA
        NZ2FTS3_8D.I_s = 0 'in MA
        NZ2FTS3_8D.I_l = 0 'in MA
        NZ2FTS3_8D.Article_Number = "584041"
        NZ2FTS3_8D.Module_Designation = "Digital input module, Input 8 points, 24VDC (2A per Ch, 8A Total) positive common input, 3-wire"
        NZ2FTS3_8D.Module_Name = "NZ2FTS3-8D"
        NZ2FTS3_8D.Module_Type = 1 'Digital
        NZ2FTS3_8D.Setting_Data_Profibus = 24  '24 bytes
        NZ2FTS3_8D.Parameter_Profibus = 88
        NZ2FTS3_8D.Diagnostic_Data_Profibus = 32   '32 bytes
        NZ2FTS3_8D.Input_Process_Data_Profibus = 8  '8 bytes
        NZ2FTS3_8D.Output_Process_Data_Profibus = 0
        NZ2FTS3_8D.Setting_DataProfinet = 24  '24 bytes
        NZ2FTS3_8D.ParameterProfinet = 88
        NZ2FTS3_8D.Diagnostic_DataProfinet = 32   '32 bytes
        NZ2FTS3_8D.Input_Process_DataProfinet = 16  '16 bytes
        NZ2FTS3_8D.Output_Process_DataProfinet = 0
        NZ2FTS3_8D.Setting_Data_ModbusTCP = 24
        NZ2FTS3_8D.Parameter_ModbusTCP = 88
        NZ2FTS3_8D.Diagnostic_Data_ModbusTCP = 32   '32 bytes
        NZ2FTS3_8D.Input_Process_Data_ModbusTCP = 8  '8 bytes
        NZ2FTS3_8D.Output_Process_Data_ModbusTCP = 0
        NZ2FTS3_8D.WInput_Process_Data_ModbusTCP = 8  '8 bytes
        NZ2FTS3_8D.WOutput_Process_Data_ModbusTCP = 0
        NZ2FTS3_8D.Setting_Data_EIP = 32  '32 bytes
        NZ2FTS3_8D.Parameter_EIP = 64
        NZ2FTS3_8D.Diagnostic_Data_EIP = 32
        NZ2FTS3_8D.Input_Process_Data_EIP = 8
        NZ2FTS3_8D.Output_Process_Data_EIP = 0
        NZ2FTS3_8D.Setting_Data_TSN = 0
        NZ2FTS3_8D.Parameter_TSN = 0
        NZ2FTS3_8D.Diagnostic_Data_TSN = 0
        NZ2FTS3_8D.Process_Data_RX = 16
        NZ2FTS3_8D.Process_Data_RY = 0
        NZ2FTS3_8D.Process_Data_RWr = 0
        NZ2FTS3_8D.Process_Data_RWw = 0
        NZ2FTS3_8D.Module_Type_TSN = 1  'digital
        NZ2FTS3_8D.Module_Type_BT = 1  'digital

        NZ2FTS3_8D.XML_Name = "NZ2FTS3_8D"
        '==================================NODULE=============================NZ2FTS1_16D==============================================
        '16 SINK INPUT FROM SENSOR
        NZ2FTS1_16D.Defaut_Value_IN = 15 '000F
        ' Defaut_Value_IN (15) and the sizes match NZ2FTS1_16DE, so the two 16-point inputs differ
        ' only in their identity strings.
        NZ2FTS1_16D.Defaut_Value_OUT = 0 'b0000
        NZ2FTS1_16D.I_sys = 15 'in MA
        NZ2FTS1_16D.I_in = 55 'in MA
        NZ2FTS1_16D.I_out = 0   'in MA
        NZ2FTS1_16D.I_s = 0 'in MA
        NZ2FTS1_16D.I_l = 0 'in MA
        NZ2FTS1_16D.Article_Number = "584212"
        NZ2FTS1_16D.Module_Designation = "Digital input module, Input 16 points, 24VDC (2A per Ch, 8A Total) positive common input, 1-wire"
        NZ2FTS1_16D.Module_Name = "NZ2FTS1-16D"
        NZ2FTS1_16D.Module_Type = 1 'Digital
        NZ2FTS1_16D.Setting_Data_Profibus = 24  '24 bytes
        NZ2FTS1_16D.Parameter_Profibus = 24
        NZ2FTS1_16D.Diagnostic_Data_Profibus = 32   '32 bytes
        NZ2FTS1_16D.Input_Process_Data_Profibus = 16
        NZ2FTS1_16D.Output_Process_Data_Profibus = 0
        NZ2FTS1_16D.Setting_DataProfinet = 24  '24 bytes
        NZ2FTS1_16D.ParameterProfinet = 24
        NZ2FTS1_16D.Diagnostic_DataProfinet = 32   '32 bytes
        NZ2FTS1_16D.Input_Process_DataProfinet = 16  '16 bytes
        NZ2FTS1_16D.Output_Process_DataProfinet = 0
        NZ2FTS1_16D.Setting_Data_ModbusTCP = 24
        NZ2FTS1_16D.Parameter_ModbusTCP = 24
        NZ2FTS1_16D.Diagnostic_Data_ModbusTCP = 32   '32 bytes
        NZ2FTS1_16D.Input_Process_Data_ModbusTCP = 16  '16 bytes
        NZ2FTS1_16D.Output_Process_Data_ModbusTCP = 0
        NZ2FTS1_16D.WInput_Process_Data_ModbusTCP = 16 '16 bytes
        NZ2FTS1_16D.WOutput_Process_Data_ModbusTCP = 0
        NZ2FTS1_16D.Setting_Data_EIP = 32  '32 bytes
        NZ2FTS1_16D.Parameter_EIP = 0
        NZ2FTS1_16D.Diagnostic_Data_EIP = 32
        NZ2FTS1_16D.Input_Process_Data_EIP = 16
        NZ2FTS1_16D.Output_Process_Data_EIP = 0
        NZ2FTS1_16D.Setting_Data_TSN = 0
        NZ2FTS1_16D.Parameter_TSN = 0
        NZ2FTS1_16D.Diagnostic_Data_TSN = 0
        NZ2FTS1_16D.Process_Data_RX = 16
        NZ2FTS1_16D.Process_Data_RY = 0
        NZ2FTS1_16D.Process_Data_RWr = 0
        NZ2FTS1_16D.Process_Data_RWw = 0
        NZ2FTS1_16D.Module_Type_TSN = 1  'digital
        NZ2FTS1_16D.Module_Type_BT = 1  'digital

        NZ2FTS1_16D.XML_Name = "NZ2FTS1_16D"
        '==================================NODULE=============================NZ2FTS4_4T==============================================
        '4 DIGITAL OUTPUT
        NZ2FTS4_4T.Defaut_Value_IN = 0
        ' The sink outputs keep the source outputs' sizes and register counts, while defaults or
        ' I_out differ block by block. Here the default is 2010 (0x07DA) against 2760 on
        ' NZ2FTS4_4TE.
        NZ2FTS4_4T.Defaut_Value_OUT = 2010 '07DA
        NZ2FTS4_4T.I_sys = 15 'in MA
        NZ2FTS4_4T.I_in = 0 'in MA
        NZ2FTS4_4T.I_out = 20  'in MA
        NZ2FTS4_4T.I_s = 0 'in MA
        NZ2FTS4_4T.I_l = 0 'in MA
        NZ2FTS4_4T.Article_Number = "584213"
        NZ2FTS4_4T.Module_Designation = "Digital output module, Output 4 points, 24VDC (0.5A per Ch, 2A total) transistor output (sink type), 4-wire"
        NZ2FTS4_4T.Module_Name = "NZ2FTS4-4T"
        NZ2FTS4_4T.Module_Type = 2 'Digital
        NZ2FTS4_4T.Setting_Data_Profibus = 24  '24 bytes
        NZ2FTS4_4T.Parameter_Profibus = 32
        NZ2FTS4_4T.Diagnostic_Data_Profibus = 32   '32 bytes
        NZ2FTS4_4T.Input_Process_Data_Profibus = 0 '0 bytes
        NZ2FTS4_4T.Output_Process_Data_Profibus = 8
        NZ2FTS4_4T.Setting_DataProfinet = 24  '24 bytes
        NZ2FTS4_4T.ParameterProfinet = 32
        NZ2FTS4_4T.Diagnostic_DataProfinet = 32   '32 bytes
        NZ2FTS4_4T.Input_Process_DataProfinet = 0  '0 bytes
        NZ2FTS4_4T.Output_Process_DataProfinet = 16
        NZ2FTS4_4T.Setting_Data_ModbusTCP = 24
        NZ2FTS4_4T.Parameter_ModbusTCP = 32
        NZ2FTS4_4T.Diagnostic_Data_ModbusTCP = 32   '32 bytes
        NZ2FTS4_4T.Input_Process_Data_ModbusTCP = 0
        NZ2FTS4_4T.Output_Process_Data_ModbusTCP = 8
        NZ2FTS4_4T.WInput_Process_Data_ModbusTCP = 0
        NZ2FTS4_4T.WOutput_Process_Data_ModbusTCP = 8
        NZ2FTS4_4T.Setting_Data_EIP = 32
        NZ2FTS4_4T.Parameter_EIP = 8
        NZ2FTS4_4T.Diagnostic_Data_EIP = 32
        NZ2FTS4_4T.Input_Process_Data_EIP = 0
        NZ2FTS4_4T.Output_Process_Data_EIP = 4
        NZ2FTS4_4T.Setting_Data_TSN = 0
        NZ2FTS4_4T.Parameter_TSN = 0
        NZ2FTS4_4T.Diagnostic_Data_TSN = 0
        NZ2FTS4_4T.Process_Data_RX = 0
        NZ2FTS4_4T.Process_Data_RY = 16
        NZ2FTS4_4T.Process_Data_RWr = 0
        NZ2FTS4_4T.Process_Data_RWw = 0
        NZ2FTS4_4T.Module_Type_TSN = 2  'digital
        NZ2FTS4_4T.Module_Type_BT = 2  'digital

        NZ2FTS4_4T.XML_Name = "NZ2FTS4_4T"
        '==================================NODULE=============================NZ2FTS2_8T==============================================
        '8 DIGITAL OUTPUT
        NZ2FTS2_8T.Defaut_Value_IN = 0
        NZ2FTS2_8T.Defaut_Value_OUT = 4015 'FAF
        NZ2FTS2_8T.I_sys = 15 'in MA
        NZ2FTS2_8T.I_in = 0  'in MA
        ' I_out is 25 here against 35 on the source version NZ2FTS2_8TE, while the default output
        ' value 4015 is the same on both.
        NZ2FTS2_8T.I_out = 25   'in MA
        NZ2FTS2_8T.I_s = 0 'in MA
        NZ2FTS2_8T.I_l = 0 'in MA
        NZ2FTS2_8T.Article_Number = "584214"
        NZ2FTS2_8T.Module_Designation = "Digital output module, Output 8 points, 24VDC (0.5A per Ch, 4A total) transistor output (sink type), 2-wire"
        NZ2FTS2_8T.Module_Name = "NZ2FTS2-8T"
        NZ2FTS2_8T.Module_Type = 2 'Digital
        NZ2FTS2_8T.Setting_Data_Profibus = 24  '24 bytes
        NZ2FTS2_8T.Parameter_Profibus = 32
        NZ2FTS2_8T.Diagnostic_Data_Profibus = 32   '32 bytes
        NZ2FTS2_8T.Input_Process_Data_Profibus = 0
        NZ2FTS2_8T.Output_Process_Data_Profibus = 8
        NZ2FTS2_8T.Setting_DataProfinet = 24  '24 bytes
        NZ2FTS2_8T.ParameterProfinet = 32
        NZ2FTS2_8T.Diagnostic_DataProfinet = 32   '32 bytes
        NZ2FTS2_8T.Input_Process_DataProfinet = 0
        NZ2FTS2_8T.Output_Process_DataProfinet = 16
        NZ2FTS2_8T.Setting_Data_ModbusTCP = 24
        NZ2FTS2_8T.Parameter_ModbusTCP = 32
        NZ2FTS2_8T.Diagnostic_Data_ModbusTCP = 32   '32 bytes
        NZ2FTS2_8T.Input_Process_Data_ModbusTCP = 0
        NZ2FTS2_8T.Output_Process_Data_ModbusTCP = 8
        NZ2FTS2_8T.WInput_Process_Data_ModbusTCP = 0
        NZ2FTS2_8T.WOutput_Process_Data_ModbusTCP = 8
        NZ2FTS2_8T.Setting_Data_EIP = 32  '32 bytes
        NZ2FTS2_8T.Parameter_EIP = 8
        NZ2FTS2_8T.Diagnostic_Data_EIP = 32
        NZ2FTS2_8T.Input_Process_Data_EIP = 0
        NZ2FTS2_8T.Output_Process_Data_EIP = 8
        NZ2FTS2_8T.Setting_Data_TSN = 0
        NZ2FTS2_8T.Parameter_TSN = 0
        NZ2FTS2_8T.Diagnostic_Data_TSN = 0
        NZ2FTS2_8T.Process_Data_RX = 0
        NZ2FTS2_8T.Process_Data_RY = 16
        NZ2FTS2_8T.Process_Data_RWr = 0
        NZ2FTS2_8T.Process_Data_RWw = 0
        NZ2FTS2_8T.Module_Type_TSN = 2  'digital
        NZ2FTS2_8T.Module_Type_BT = 2  'digital

        NZ2FTS2_8T.XML_Name = "NZ2FTS2_8T"
        '==================================NODULE=============================NZ2FTS1_16T==============================================
        '16 DIGITAL OUTPUT
        NZ2FTS1_16T.Defaut_Value_IN = 0
        ' 8040 has no hexadecimal comment, unlike the neighbouring output defaults. NZ2FTS1_16TE
        ' uses 8020, and this block's Defaut_Value_IN is 0 where that one's is 15.
        NZ2FTS1_16T.Defaut_Value_OUT = 8040
        NZ2FTS1_16T.I_sys = 15 'in MA
        NZ2FTS1_16T.I_in = 0 'in MA
        ' 15 mA on I_out is the lowest output load in the catalogue, against 25 on NZ2FTS1_16TE.
        NZ2FTS1_16T.I_out = 15 'in MA
        NZ2FTS1_16T.I_s = 0 'in MA
        NZ2FTS1_16T.I_l = 0 'in MA
        NZ2FTS1_16T.Article_Number = "584215"
        NZ2FTS1_16T.Module_Designation = "Digital output module, Output 16 points, 24VDC (0.5A per Ch, 8A Total) transistor output (sink type), 1-wire"
        NZ2FTS1_16T.Module_Name = "NZ2FTS1-16T"
        NZ2FTS1_16T.Module_Type = 2 'Digital
        NZ2FTS1_16T.Setting_Data_Profibus = 24  '24 bytes
        NZ2FTS1_16T.Parameter_Profibus = 24
        NZ2FTS1_16T.Diagnostic_Data_Profibus = 32   '32 bytes
        NZ2FTS1_16T.Input_Process_Data_Profibus = 0 '0 bytes
        NZ2FTS1_16T.Output_Process_Data_Profibus = 16
        NZ2FTS1_16T.Setting_DataProfinet = 24  '24 bytes
        NZ2FTS1_16T.ParameterProfinet = 24
        NZ2FTS1_16T.Diagnostic_DataProfinet = 32   '32 bytes
        NZ2FTS1_16T.Input_Process_DataProfinet = 0
        NZ2FTS1_16T.Output_Process_DataProfinet = 16
        NZ2FTS1_16T.Setting_Data_ModbusTCP = 24
        NZ2FTS1_16T.Parameter_ModbusTCP = 24
        NZ2FTS1_16T.Diagnostic_Data_ModbusTCP = 32   '32 bytes
        NZ2FTS1_16T.Input_Process_Data_ModbusTCP = 0
        NZ2FTS1_16T.Output_Process_Data_ModbusTCP = 16
        NZ2FTS1_16T.WInput_Process_Data_ModbusTCP = 0
        NZ2FTS1_16T.WOutput_Process_Data_ModbusTCP = 16
        NZ2FTS1_16T.Setting_Data_EIP = 32
        NZ2FTS1_16T.Parameter_EIP = 0
        NZ2FTS1_16T.Diagnostic_Data_EIP = 32
        NZ2FTS1_16T.Input_Process_Data_EIP = 0
        NZ2FTS1_16T.Output_Process_Data_EIP = 16
        NZ2FTS1_16T.Setting_Data_TSN = 0
        NZ2FTS1_16T.Parameter_TSN = 0
        NZ2FTS1_16T.Diagnostic_Data_TSN = 0
        NZ2FTS1_16T.Process_Data_RX = 0
        NZ2FTS1_16T.Process_Data_RY = 16
        NZ2FTS1_16T.Process_Data_RWr = 0
        NZ2FTS1_16T.Process_Data_RWw = 0
        NZ2FTS1_16T.Module_Type_TSN = 2  'digital
        NZ2FTS1_16T.Module_Type_BT = 2  'digital

        NZ2FTS1_16T.XML_Name = "NZ2FTS1_16T"
        '==================================NODULE=============================NZ2FTS3_4R==============================================
        ' CONTACT OUTPUT
        NZ2FTS3_4R.Defaut_Value_IN = 0
        ' The relay block's default output, 15, is the same number as the 16-point inputs'
        ' Defaut_Value_IN. Its sizes match the 4-point digital outputs in every group.
        NZ2FTS3_4R.Defaut_Value_OUT = 15 '00F
        NZ2FTS3_4R.I_sys = 15 'in MA
        NZ2FTS3_4R.I_in = 0 'in MA
        NZ2FTS3_4R.I_out = 20  'in MA
        NZ2FTS3_4R.I_s = 0 'in MA
        NZ2FTS3_4R.I_l = 0 'in MA
        NZ2FTS3_4R.Article_Number = "584216"
        NZ2FTS3_4R.Module_Designation = "3-wire digital output module with contact output 255VAC/24VDC, 6A at 4 output points"
        NZ2FTS3_4R.Module_Name = "NZ2FTS3-4R"
        ' Module_Type 6 is set on no other block, while the code 2 below groups it with the
        ' digital outputs.
        NZ2FTS3_4R.Module_Type = 6 'Digital
        NZ2FTS3_4R.Setting_Data_Profibus = 24  '24 bytes
        NZ2FTS3_4R.Parameter_Profibus = 32
        NZ2FTS3_4R.Diagnostic_Data_Profibus = 32   '32 bytes
        NZ2FTS3_4R.Input_Process_Data_Profibus = 0 '0 bytes
        NZ2FTS3_4R.Output_Process_Data_Profibus = 8
        NZ2FTS3_4R.Setting_DataProfinet = 24  '24 bytes
        NZ2FTS3_4R.ParameterProfinet = 32
        NZ2FTS3_4R.Diagnostic_DataProfinet = 32   '32 bytes
        NZ2FTS3_4R.Input_Process_DataProfinet = 0
        NZ2FTS3_4R.Output_Process_DataProfinet = 16
        NZ2FTS3_4R.Setting_Data_ModbusTCP = 24
        NZ2FTS3_4R.Parameter_ModbusTCP = 32
        NZ2FTS3_4R.Diagnostic_Data_ModbusTCP = 32   '32 bytes
        NZ2FTS3_4R.Input_Process_Data_ModbusTCP = 0
        NZ2FTS3_4R.Output_Process_Data_ModbusTCP = 8
        NZ2FTS3_4R.WInput_Process_Data_ModbusTCP = 0
        NZ2FTS3_4R.WOutput_Process_Data_ModbusTCP = 8
        NZ2FTS3_4R.Setting_Data_EIP = 32  '32 bytes
        NZ2FTS3_4R.Parameter_EIP = 8
        NZ2FTS3_4R.Diagnostic_Data_EIP = 32
        NZ2FTS3_4R.Input_Process_Data_EIP = 0
        NZ2FTS3_4R.Output_Process_Data_EIP = 4
        NZ2FTS3_4R.Setting_Data_TSN = 0
        NZ2FTS3_4R.Parameter_TSN = 0
        NZ2FTS3_4R.Diagnostic_Data_TSN = 0
        NZ2FTS3_4R.Process_Data_RX = 0
        NZ2FTS3_4R.Process_Data_RY = 16
        NZ2FTS3_4R.Process_Data_RWr = 0
        NZ2FTS3_4R.Process_Data_RWw = 0
        NZ2FTS3_4R.Module_Type_TSN = 2  'digital
        NZ2FTS3_4R.Module_Type_BT = 2  'digital

        NZ2FTS3_4R.XML_Name = "NZ2FTS3_4R"
        '==================================NODULE=============================NZ2FTS_60TD4==============================================
        'analog input temperature TC
        NZ2FTS_60TD4.Defaut_Value_IN = 0
        ' The thermocouple block copies the sizes, register counts and codes of NZ2FTS_60RD4,
        ' while I_in is 15 rather than 20.
        NZ2FTS_60TD4.Defaut_Value_OUT = 0
        NZ2FTS_60TD4.I_sys = 15 'in MA
        NZ2FTS_60TD4.I_in = 15  'in MA
        NZ2FTS_60TD4.I_out = 0 'in MA
        NZ2FTS_60TD4.I_s = 0 'in MA
        NZ2FTS_60TD4.I_l = 0 'in MA
        NZ2FTS_60TD4.Article_Number = "584217"
        NZ2FTS_60TD4.Module_Designation = "Analog input module, 4ch analog temperature input module (Thermocouple)"
        NZ2FTS_60TD4.Module_Name = "NZ2FTS-60TD4"
        NZ2FTS_60TD4.Module_Type = 1 'analog
        NZ2FTS_60TD4.Setting_Data_Profibus = 24  '24 bytes
        NZ2FTS_60TD4.Parameter_Profibus = 248  '248 bytes
        NZ2FTS_60TD4.Diagnostic_Data_Profibus = 32   '32 bytes
        NZ2FTS_60TD4.Input_Process_Data_Profibus = 64  '64 bytes
        NZ2FTS_60TD4.Output_Process_Data_Profibus = 0
        NZ2FTS_60TD4.Setting_DataProfinet = 24  '24 bytes
        NZ2FTS_60TD4.ParameterProfinet = 248  '248 bytes
        NZ2FTS_60TD4.Diagnostic_DataProfinet = 32   '32 bytes
        NZ2FTS_60TD4.Input_Process_DataProfinet = 64  '64 bytes
        NZ2FTS_60TD4.Output_Process_DataProfinet = 0
        NZ2FTS_60TD4.Setting_Data_ModbusTCP = 24
        NZ2FTS_60TD4.Parameter_ModbusTCP = 248   '248 bytes
        NZ2FTS_60TD4.Diagnostic_Data_ModbusTCP = 32   '32 bytes
        NZ2FTS_60TD4.Input_Process_Data_ModbusTCP = 64  '64 bytes
        NZ2FTS_60TD4.Output_Process_Data_ModbusTCP = 0
        NZ2FTS_60TD4.WInput_Process_Data_ModbusTCP = 64 '64 bytes
        NZ2FTS_60TD4.WOutput_Process_Data_ModbusTCP = 0
        NZ2FTS_60TD4.Setting_Data_EIP = 32  '32 bytes
        NZ2FTS_60TD4.Parameter_EIP = 224
        NZ2FTS_60TD4.Diagnostic_Data_EIP = 32
        NZ2FTS_60TD4.Input_Process_Data_EIP = 64
        NZ2FTS_60TD4.Output_Process_Data_EIP = 0
        NZ2FTS_60TD4.Setting_Data_TSN = 0
        NZ2FTS_60TD4.Parameter_TSN = 0
        NZ2FTS_60TD4.Diagnostic_Data_TSN = 0
        NZ2FTS_60TD4.Process_Data_RX = 0
        NZ2FTS_60TD4.Process_Data_RY = 0
        NZ2FTS_60TD4.Process_Data_RWr = 4
        NZ2FTS_60TD4.Process_Data_RWw = 0
        NZ2FTS_60TD4.Module_Type_TSN = 3   'analog
        NZ2FTS_60TD4.Module_Type_BT = 3  'analog

        NZ2FTS_60TD4.XML_Name = "NZ2FTS_60TD4"
        '==========================================NZ2FT-C24===================================================================
        NZ2FT_C24.Defaut_Value_IN = 50 '0x32
        ' NZ2FT_C24 is filled like an I/O module, with defaults, sizes and an XML_Name, even
        ' though its name starts like the head objects' names. The 50 above is given as 0x32 in
        ' its comment.
        NZ2FT_C24.Defaut_Value_OUT = 0 '0x00
        NZ2FT_C24.I_sys = 15 'in MA
        NZ2FT_C24.I_in = 15 'in MA
        NZ2FT_C24.I_out = 0 'in MA
        NZ2FT_C24.I_s = 0 'in MA
        NZ2FT_C24.I_l = 0 'in MA
        NZ2FT_C24.Article_Number = "584218"
        NZ2FT_C24.Module_Designation = "Serial Communication Module - 1Ch RS232 + 1Ch RS422/RS485 - 300-115200 Bit/s"
        NZ2FT_C24.Module_Name = "NZ2FT-C24"
        ' Module_Type 1 puts the serial module in the class of the input modules, while code 5
        ' below on TSN and BT pairs it with NZ2FTS_D62P2.
        NZ2FT_C24.Module_Type = 1
        NZ2FT_C24.Setting_Data_Profibus = 24  '0x18
        NZ2FT_C24.Parameter_Profibus = 160  '0xA0
        ' Diagnostic sizes are 0 for this module in all four groups, the one I/O block where they
        ' are not 32.
        NZ2FT_C24.Diagnostic_Data_Profibus = 0 '0x00
        ' 128 bytes in each direction is the largest process size in the catalogue for Profibus,
        ' Profinet and EIP.
        NZ2FT_C24.Input_Process_Data_Profibus = 128     ' 0x80
        NZ2FT_C24.Output_Process_Data_Profibus = 128    ' 0x80
        NZ2FT_C24.Setting_DataProfinet = 24  '0x18
        NZ2FT_C24.ParameterProfinet = 160    '0xA0
        NZ2FT_C24.Diagnostic_DataProfinet = 0 '0x00
        NZ2FT_C24.Input_Process_DataProfinet = 128 '0x80
        NZ2FT_C24.Output_Process_DataProfinet = 128 '0x80
        NZ2FT_C24.Setting_Data_ModbusTCP = 24  '0x18
        NZ2FT_C24.Parameter_ModbusTCP = 160   '0xA0
        NZ2FT_C24.Diagnostic_Data_ModbusTCP = 0 '0x00
        ' The plain ModbusTCP process sizes are 0 and the W-prefixed ones below hold the 128
        ' bytes, the one block where the two pairs differ.
        NZ2FT_C24.Input_Process_Data_ModbusTCP = 0
        NZ2FT_C24.Output_Process_Data_ModbusTCP = 0
        NZ2FT_C24.WInput_Process_Data_ModbusTCP = 128 ' 0x80
        NZ2FT_C24.WOutput_Process_Data_ModbusTCP = 128 '0x80
        NZ2FT_C24.Setting_Data_EIP = 32
        ' Parameter_EIP equals the 160 of the other groups, making this the one block whose EIP
        ' parameter size is not below its Profibus figure.
        NZ2FT_C24.Parameter_EIP = 160
        NZ2FT_C24.Diagnostic_Data_EIP = 0
        NZ2FT_C24.Input_Process_Data_EIP = 128
        NZ2FT_C24.Output_Process_Data_EIP = 128
        NZ2FT_C24.Setting_Data_TSN = 0
        NZ2FT_C24.Parameter_TSN = 0
        NZ2FT_C24.Diagnostic_Data_TSN = 0
        NZ2FT_C24.Process_Data_RX = 0
        NZ2FT_C24.Process_Data_RY = 0
        ' Both register counts are 8, as on NZ2FTS_D62P2, while RX and RY stay 0.
        NZ2FT_C24.Process_Data_RWr = 8
        NZ2FT_C24.Process_Data_RWw = 8
        NZ2FT_C24.Module_Type_TSN = 5
        NZ2FT_C24.Module_Type_BT = 5

        ' The method ends with this assignment, and an exception anywhere earlier stops it before
        ' later blocks such as this one are filled.
        NZ2FT_C24.XML_Name = "NZ2FT_C24"

    End Sub


End Class
