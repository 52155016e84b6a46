' Sums the I/O memory used by the configured slice modules, checks it against the limits of the
' selected head module and shows the totals, and also handles the form's list double-click, close
' prompt, digit-only grid editing, fill prompts and save dialogs. Verification_IO_Network reads
' one MODULE_Tab entry per ModuleInfo grid row, so the table must hold at least as many entries as
' the grid has rows. For the head named by HeadModuleName it adds up that head's module fields,
' compares each total with a limit and writes the four size labels in black or red. Two head cases
' also store their totals in the shared Memory_Size fields, and one of them fills the BT_ fields
' before each STA_OCCUPIED call. Option Compare Text makes string comparisons in this file ignore
' case, including the head-name Select Case and the empty file-name checks.
Option Compare Text

Partial Public Class SliceIO_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the index of the list item that was double-clicked, as a boxed Integer; it is written
    ''' before Ajout_Module and Automatic_fill run.
    ''' </summary>
    Dim lvi As Object

    ''' <summary>
    ''' Double-clicking a list entry stores its index, runs Ajout_Module and then fills the data
    ''' with Automatic_fill, in that order.
    ''' </summary>
    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick
        lvi = ListView1.FocusedItem.Index
        Ajout_Module()
        Automatic_fill()
    End Sub

    ''' <summary>
    ''' Asks for confirmation before the form closes, unless Close_Detection is set, in which case
    ''' the form closes with no prompt.
    ''' </summary>
    Private Sub MyForm_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' When Close_Detection is True the prompt is skipped and e.Cancel stays False, so the
        ' close goes ahead.
        If Not Close_Detection Then
            Dim reponse As Integer
            reponse = MessageBox.Show("Do you want to close the application ?", "Close The Application", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            ' The DialogResult is stored as an Integer and compared with vbYes, which has the same
            ' value as DialogResult.Yes; answering No cancels the close.
            If reponse <> vbYes Then
                ' Annule la fermeture du form 
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub ModuleInfo_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles ModuleInfo.EditingControlShowing
        ' The cast requires every editable column to use a TextBox editor; any other editing
        ' control makes CType throw.
        ' The editing TextBox is reused, so the handler is removed before it is added again.
        RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_keyPress
        ' After this, every key typed into a ModuleInfo cell editor goes through TextBox_keyPress.
        AddHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_keyPress
    End Sub

    ''' <summary>
    ''' Lets only digits and control characters reach the cell editor; any other key is marked
    ''' handled and dropped.
    ''' </summary>
    Private Sub TextBox_keyPress(sender As Object, e As KeyPressEventArgs)
        ' Letters, signs, spaces and decimal separators are all blocked here.
        If Not Char.IsDigit(e.KeyChar) Then
            e.Handled = True
        End If
        ' Control characters such as Backspace are let through again, so the user can still delete
        ' digits.
        If Char.IsControl(e.KeyChar) Then
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the network size labels from MODULE_Tab for the current head module; with an empty
    ''' grid or an unmatched head name the labels are left as they were.
    ''' </summary>
    Sub Verification_IO_Network()
        ' All four shared totals start at zero, and only the two cases that count Rx/Ry/RWr/RWw
        ' write them back, so every other head leaves them at zero.
        Memory_Size_Rx = 0
        Memory_Size_Ry = 0
        Memory_Size_RWr = 0
        Memory_Size_RWw = 0
        ' With no grid rows nothing is checked and the labels keep their earlier text.
        If ModuleInfo.Rows.Count > 0 Then

            Dim SpaceMemory_MAX As Integer
            Dim SpaceMemory_MAX_Rx As Integer
            Dim SpaceMemory_MAX_Ry As Integer
            Dim SpaceMemory_MAX_RWr As Integer
            Dim SpaceMemory_MAX_RWw As Integer

            SpaceMemory_MAX = 0

            ' Each case reads its own set of MODULE_Tab fields and applies its own limits; a head
            ' name that matches no case does nothing.
            Select Case HeadModuleName
                ' For this head all four totals are counted in bits against one limit and shown in
                ' bytes by dividing by 8.
                Case "NZ2FT-PBV"
                    ExportCCLinkToGXWork3ToolStripMenuItem.Enabled = False
                    StationOccuped_TXT.Visible = False
                    Expended_Cycle_TXT.Visible = False

                    ' 1952 bits is shown as 1952 / 8 = 244 bytes in the over-limit text.
                    SpaceMemory_MAX = 1952
                    Dim SpaceMemory_In As Integer
                    Dim SpaceMemory_Out As Integer
                    Dim SpaceMemory_Param As Integer
                    Dim SpaceMemory_Diag As Integer

                    SpaceMemory_In = 0
                    SpaceMemory_Out = 0
                    SpaceMemory_Param = 0
                    SpaceMemory_Diag = 0

                    ' The labels are rewritten on every row, so after the last row they show the
                    ' totals over all rows; only that final text stays on screen.
                    For Ligne = 0 To ModuleInfo.Rows.Count - 1 Step 1

                        SpaceMemory_In = SpaceMemory_In + MODULE_Tab(Ligne).Input_Process_Data_Profibus
                        SpaceMemory_Out = SpaceMemory_Out + MODULE_Tab(Ligne).Output_Process_Data_Profibus
                        SpaceMemory_Param = SpaceMemory_Param + MODULE_Tab(Ligne).Parameter_Profibus
                        SpaceMemory_Diag = SpaceMemory_Diag + MODULE_Tab(Ligne).Diagnostic_Data_Profibus

                        ' Each total is tested on its own. Example: inputs of 2000 bits exceed
                        ' 1952 and show in red as "250>244 bytes".
                        If SpaceMemory_In <= SpaceMemory_MAX Then
                            Input_Size_Network.ForeColor = Color.Black
                            ' The / operator gives a Double, so a total that is not a multiple of
                            ' 8 shows a fraction, for example 12 bits shows as 1.5.
                            Input_Size_Network.Text = "Inputs Size (bytes) = " & SpaceMemory_In / 8
                        Else
                            Input_Size_Network.ForeColor = Color.Red
                            Input_Size_Network.Text = "Inputs Size (bytes) = " & SpaceMemory_In / 8 & ">" & SpaceMemory_MAX / 8 & " bytes"
                        End If

                        If SpaceMemory_Out <= SpaceMemory_MAX Then
                            Output_Size_Network.ForeColor = Color.Black
                            Output_Size_Network.Text = "Outputs Size (bytes) = " & SpaceMemory_Out / 8
                        Else
                            Output_Size_Network.ForeColor = Color.Red
                            Output_Size_Network.Text = "Outputs Size (bytes) = " & SpaceMemory_Out / 8 & ">" & SpaceMemory_MAX / 8 & " bytes"
                        End If

                        If SpaceMemory_Param <= SpaceMemory_MAX Then
                            Parameter_Size_Network.ForeColor = Color.Black
                            Parameter_Size_Network.Text = "Parameters Size (bytes) = " & SpaceMemory_Param / 8
                        Else
                            Parameter_Size_Network.ForeColor = Color.Red
                            Parameter_Size_Network.Text = "Parameters Size (bytes) = " & SpaceMemory_Param / 8 & ">" & SpaceMemory_MAX / 8 & " bytes"
                        End If

                        If SpaceMemory_Diag <= SpaceMemory_MAX Then
                            Diagnostic_Size_Network.ForeColor = Color.Black
                            Diagnostic_Size_Network.Text = "Diagnostic Size (bytes) = " & SpaceMemory_Diag / 8
                        Else
                            Diagnostic_Size_Network.ForeColor = Color.Red
                            Diagnostic_Size_Network.Text = "Diagnostic Size (bytes) = " & SpaceMemory_Diag / 8 & ">" & SpaceMemory_MAX / 8 & " bytes"
                        End If


                    Next
                ' This head uses one 8192-bit limit for all four totals, with "(Process data)"
                ' added to the over-limit text for inputs and outputs only.
                Case "NZ2FT-MT"
                    ExportCCLinkToGXWork3ToolStripMenuItem.Enabled = False
                    StationOccuped_TXT.Visible = False
                    Expended_Cycle_TXT.Visible = False

                    ' The limit is in bits; 8192 bits shows as 1024 bytes.
                    SpaceMemory_MAX = 8192

                    ' Inputs and outputs are declared As Object, so the sums and the comparisons
                    ' with the limit are resolved at run time.
                    Dim SpaceMemory_In As Object
                    Dim SpaceMemory_Out As Object
                    Dim SpaceMemory_Param As Integer
                    Dim SpaceMemory_Diag As Integer

                    SpaceMemory_In = 0
                    SpaceMemory_Out = 0
                    SpaceMemory_Param = 0
                    SpaceMemory_Diag = 0

                    For Ligne = 0 To ModuleInfo.Rows.Count - 1 Step 1

                        SpaceMemory_In = SpaceMemory_In + MODULE_Tab(Ligne).WInput_Process_Data_ModbusTCP
                        SpaceMemory_Out = SpaceMemory_Out + MODULE_Tab(Ligne).WOutput_Process_Data_ModbusTCP
                        SpaceMemory_Param = SpaceMemory_Param + MODULE_Tab(Ligne).Parameter_ModbusTCP
                        SpaceMemory_Diag = SpaceMemory_Diag + MODULE_Tab(Ligne).Diagnostic_Data_ModbusTCP

                        ' Example: 8200 bits of inputs exceeds 8192 and shows "1025>1024 bytes
                        ' (Process data)" in red.
                        If SpaceMemory_In <= SpaceMemory_MAX Then
                            Input_Size_Network.ForeColor = Color.Black
                            Input_Size_Network.Text = "Inputs Size (bytes) = " & SpaceMemory_In / 8
                        Else
                            Input_Size_Network.ForeColor = Color.Red
                            Input_Size_Network.Text = "Inputs Size (bytes) = " & SpaceMemory_In / 8 & ">" & SpaceMemory_MAX / 8 & " bytes (Process data)"
                        End If

                        If SpaceMemory_Out <= SpaceMemory_MAX Then
                            Output_Size_Network.ForeColor = Color.Black
                            Output_Size_Network.Text = "Outputs Size (bytes) = " & SpaceMemory_Out / 8
                        Else
                            Output_Size_Network.ForeColor = Color.Red
                            Output_Size_Network.Text = "Outputs Size (bytes) = " & SpaceMemory_Out / 8 & ">" & SpaceMemory_MAX / 8 & " bytes (Process data)"
                        End If

                        If SpaceMemory_Param <= SpaceMemory_MAX Then
                            Parameter_Size_Network.ForeColor = Color.Black
                            Parameter_Size_Network.Text = "Parameters Size (bytes) = " & SpaceMemory_Param / 8
                        Else
                            Parameter_Size_Network.ForeColor = Color.Red
                            Parameter_Size_Network.Text = "Parameters Size (bytes) = " & SpaceMemory_Param / 8 & ">" & SpaceMemory_MAX / 8 & " bytes"
                        End If

                        If SpaceMemory_Diag <= SpaceMemory_MAX Then
                            Diagnostic_Size_Network.ForeColor = Color.Black
                            Diagnostic_Size_Network.Text = "Diagnostic Size (bytes) = " & SpaceMemory_Diag / 8
                        Else
                            Diagnostic_Size_Network.ForeColor = Color.Red
                            Diagnostic_Size_Network.Text = "Diagnostic Size (bytes) = " & SpaceMemory_Diag / 8 & ">" & SpaceMemory_MAX / 8 & " bytes"
                        End If

                    Next

                ' This head checks each total against its own limit, and before adding a module it
                ' can pad the input and output totals to a 16-bit boundary.
                Case "NZ2FT-EIP"

                    ExportCCLinkToGXWork3ToolStripMenuItem.Enabled = False
                    StationOccuped_TXT.Visible = False
                    Expended_Cycle_TXT.Visible = False

                    ' In bytes these limits are 494 for inputs and outputs, 4096 for parameters
                    ' and 3008 for diagnostics; the RWw limit is not set in this case.
                    SpaceMemory_MAX_Rx = 3952
                    SpaceMemory_MAX_Ry = 32768
                    SpaceMemory_MAX_RWr = 24064

                    Dim SpaceMemory_In As Integer
                    Dim SpaceMemory_Out As Integer
                    Dim SpaceMemory_Param As Integer
                    Dim SpaceMemory_Diag As Integer

                    SpaceMemory_In = 0
                    SpaceMemory_Out = 0
                    SpaceMemory_Param = 0
                    SpaceMemory_Diag = 0

                    For Ligne = 0 To ModuleInfo.Rows.Count - 1 Step 1
                        ' A module wider than 16 bits starts on a multiple of 16. Example: total
                        ' 8, module of 32 bits: 8 Mod 16 = 8, so 8 is added to reach 16, then 32
                        ' gives 48. A module of 16 bits or less is added with no padding.
                        If MODULE_Tab(Ligne).Input_Process_Data_EIP > 16 And SpaceMemory_In Mod 16 > 0 Then
                            SpaceMemory_In = SpaceMemory_In + (16 - (SpaceMemory_In Mod 16))
                        End If
                        If MODULE_Tab(Ligne).Output_Process_Data_EIP > 16 And SpaceMemory_Out Mod 16 > 0 Then
                            SpaceMemory_Out = SpaceMemory_Out + (16 - (SpaceMemory_Out Mod 16))
                        End If

                        ' The module sizes are added only after the padding, so the padding always
                        ' comes before the module it aligns.
                        SpaceMemory_In = SpaceMemory_In + MODULE_Tab(Ligne).Input_Process_Data_EIP
                        SpaceMemory_Out = SpaceMemory_Out + MODULE_Tab(Ligne).Output_Process_Data_EIP
                        SpaceMemory_Param = SpaceMemory_Param + MODULE_Tab(Ligne).Parameter_EIP
                        SpaceMemory_Diag = SpaceMemory_Diag + MODULE_Tab(Ligne).Diagnostic_Data_EIP

                        ' Inputs and outputs are both compared with the 3952-bit limit, shown as
                        ' 494 bytes.
                        If SpaceMemory_In <= SpaceMemory_MAX_Rx Then
                            Input_Size_Network.ForeColor = Color.Black
                            Input_Size_Network.Text = "Inputs Size (bytes) = " & SpaceMemory_In / 8
                        Else
                            Input_Size_Network.ForeColor = Color.Red
                            Input_Size_Network.Text = "Inputs Size (bytes) = " & SpaceMemory_In / 8 & ">" & SpaceMemory_MAX_Rx / 8 & " bytes"
                        End If

                        If SpaceMemory_Out <= SpaceMemory_MAX_Rx Then
                            Output_Size_Network.ForeColor = Color.Black
                            Output_Size_Network.Text = "Outputs Size (bytes) = " & SpaceMemory_Out / 8
                        Else
                            Output_Size_Network.ForeColor = Color.Red
                            Output_Size_Network.Text = "Outputs Size (bytes) = " & SpaceMemory_Out / 8 & ">" & SpaceMemory_MAX_Rx / 8 & " bytes"
                        End If

                        ' Parameters are compared with 32768 bits, shown as 4096 bytes.
                        If SpaceMemory_Param <= SpaceMemory_MAX_Ry Then
                            Parameter_Size_Network.ForeColor = Color.Black
                            Parameter_Size_Network.Text = "Parameters Size (bytes) = " & SpaceMemory_Param / 8
                        Else
                            Parameter_Size_Network.ForeColor = Color.Red
                            Parameter_Size_Network.Text = "Parameters Size (bytes) = " & SpaceMemory_Param / 8 & ">" & SpaceMemory_MAX_Ry / 8 & " bytes"
                        End If

                        ' Diagnostics are compared with 24064 bits, shown as 3008 bytes.
                        If SpaceMemory_Diag <= SpaceMemory_MAX_RWr Then
                            Diagnostic_Size_Network.ForeColor = Color.Black
                            Diagnostic_Size_Network.Text = "Diagnostic Size (bytes) = " & SpaceMemory_Diag / 8
                        Else
                            Diagnostic_Size_Network.ForeColor = Color.Red
                            Diagnostic_Size_Network.Text = "Diagnostic Size (bytes) = " & SpaceMemory_Diag / 8 & ">" & SpaceMemory_MAX_RWr / 8 & " bytes"
                        End If

                    Next

                ' This head counts Rx and Ry in bits and RWr and RWw in words, works out a fixed
                ' base from the module types, then adds each module's process data and stores the
                ' totals in the shared Memory_Size fields.
                Case "NZ2FT-GN"

                    ' The export menu item is enabled only when there is more than one row and at
                    ' least one row has a non-zero Module_Type_TSN; a single row always disables
                    ' it.
                    If ModuleInfo.Rows.Count > 1 Then
                        Dim TSN_Module_Found As Boolean = False
                        For Ligne = 0 To ModuleInfo.Rows.Count - 1 Step 1
                            If Not MODULE_Tab(Ligne).Module_Type_TSN = 0 Then TSN_Module_Found = True
                        Next
                        ExportCCLinkToGXWork3ToolStripMenuItem.Enabled = TSN_Module_Found
                    Else
                        ExportCCLinkToGXWork3ToolStripMenuItem.Enabled = False
                    End If

                    StationOccuped_TXT.Visible = False
                    Expended_Cycle_TXT.Visible = False

                    ' The names say bytes, but the RWr and RWw totals are shown and limited as
                    ' words.
                    Dim SpaceMemory_In_Rx As Integer
                    Dim SpaceMemory_In_Rx_Tmp As Integer
                    Dim SpaceMemory_In_Rx_Bytes As Integer
                    Dim SpaceMemory_In_Rx_Words As Integer

                    Dim SpaceMemory_Out_Ry As Integer
                    Dim SpaceMemory_Out_Ry_Tmp As Integer
                    Dim SpaceMemory_Out_Ry_Bytes As Integer
                    Dim SpaceMemory_Out_Ry_Words As Integer

                    Dim SpaceMemory_In_RWr_Offset As Integer
                    Dim SpaceMemory_In_RWr_BytesOccupied As Integer

                    Dim SpaceMemory_Out_RWw_BytesOccupied As Integer

                    SpaceMemory_In_Rx_Bytes = 0
                    SpaceMemory_In_Rx_Words = 0
                    SpaceMemory_Out_Ry_Bytes = 0
                    SpaceMemory_Out_Ry_Words = 0

                    SpaceMemory_In_Rx = 0
                    SpaceMemory_Out_Ry = 0
                    SpaceMemory_In_RWr_Offset = 0
                    SpaceMemory_In_Rx_Tmp = 0
                    SpaceMemory_Out_Ry_Tmp = 0
                    SpaceMemory_In_RWr_BytesOccupied = 0
                    SpaceMemory_Out_RWw_BytesOccupied = 0

                    ' Rx and Ry are limited to 128 * 8 = 1024 bits, and RWr and RWw to 512 words.
                    SpaceMemory_MAX_Rx = 128 * 8
                    SpaceMemory_MAX_Ry = 128 * 8
                    SpaceMemory_MAX_RWr = 512
                    SpaceMemory_MAX_RWw = 512

                    ' First pass: finds which module types are present and sets a fixed base for
                    ' each total. The flags are set but never cleared, so the base depends only on
                    ' which types appear, not on how many times or in what order.
                    For Ligne = 0 To ModuleInfo.Rows.Count - 1 Step 1

                        ' A type 1 row sets both 16-bit parts, so Rx starts at 32 bits.
                        If MODULE_Tab(Ligne).Module_Type_TSN = 1 Then
                            SpaceMemory_In_Rx_Tmp = 16
                            SpaceMemory_Out_Ry_Tmp = 16
                        End If
                        ' A type 2 row makes Ry start at 2 * 16 = 32 bits.
                        If MODULE_Tab(Ligne).Module_Type_TSN = 2 Then
                            SpaceMemory_In_RWr_Offset = 16
                        End If
                        ' Type 3 gives an RWr base of 1 + 3 = 4, type 4 gives an RWw base of 4,
                        ' and type 5 sets both.
                        If MODULE_Tab(Ligne).Module_Type_TSN = 3 Then
                            SpaceMemory_In_Rx_Bytes = 1
                            SpaceMemory_In_Rx_Words = 3
                        End If
                        If MODULE_Tab(Ligne).Module_Type_TSN = 4 Then
                            SpaceMemory_Out_Ry_Bytes = 1
                            SpaceMemory_Out_Ry_Words = 3
                        End If
                        If MODULE_Tab(Ligne).Module_Type_TSN = 5 Then
                            SpaceMemory_In_Rx_Bytes = 1
                            SpaceMemory_In_Rx_Words = 3
                            SpaceMemory_Out_Ry_Bytes = 1
                            SpaceMemory_Out_Ry_Words = 3
                        End If

                        ' The bases are recomputed on each row from the flags. Example: rows of
                        ' types 1 and 5 give Rx 32, Ry 0, RWr 4 and RWw 4; other type values leave
                        ' every base at 0.
                        SpaceMemory_In_Rx = SpaceMemory_In_Rx_Tmp + SpaceMemory_Out_Ry_Tmp
                        SpaceMemory_Out_Ry = 2 * SpaceMemory_In_RWr_Offset
                        SpaceMemory_In_RWr_BytesOccupied = SpaceMemory_In_Rx_Words + SpaceMemory_In_Rx_Bytes
                        SpaceMemory_Out_RWw_BytesOccupied = SpaceMemory_Out_Ry_Words + SpaceMemory_Out_Ry_Bytes

                    Next

                    ' Second pass: adds each row's Rx, Ry, RWr and RWw data on top of the bases
                    ' from the first pass.
                    For Ligne = 0 To ModuleInfo.Rows.Count - 1 Step 1

                        SpaceMemory_In_Rx = SpaceMemory_In_Rx + MODULE_Tab(Ligne).Process_Data_RX
                        SpaceMemory_Out_Ry = SpaceMemory_Out_Ry + MODULE_Tab(Ligne).Process_Data_RY
                        SpaceMemory_In_RWr_BytesOccupied = SpaceMemory_In_RWr_BytesOccupied + MODULE_Tab(Ligne).Process_Data_RWr
                        SpaceMemory_Out_RWw_BytesOccupied = SpaceMemory_Out_RWw_BytesOccupied + MODULE_Tab(Ligne).Process_Data_RWw

                        ' Rx and Ry are shown in bits with no division. Example: base 32 plus 1000
                        ' bits of data gives 1032, over 1024, so it shows "1032>1024 bits" in red.
                        If SpaceMemory_In_Rx <= SpaceMemory_MAX_Rx Then
                            Input_Size_Network.ForeColor = Color.Black
                            Input_Size_Network.Text = "Inputs Rx (bits) = " & SpaceMemory_In_Rx
                        Else
                            Input_Size_Network.ForeColor = Color.Red
                            Input_Size_Network.Text = "Inputs Rx (bits) = " & SpaceMemory_In_Rx & ">" & SpaceMemory_MAX_Rx & " bits"
                        End If

                        If SpaceMemory_Out_Ry <= SpaceMemory_MAX_Ry Then
                            Output_Size_Network.ForeColor = Color.Black
                            Output_Size_Network.Text = "Outputs Ry (bits) = " & SpaceMemory_Out_Ry
                        Else
                            Output_Size_Network.ForeColor = Color.Red
                            Output_Size_Network.Text = "Outputs Ry (bits) = " & SpaceMemory_Out_Ry & ">" & SpaceMemory_MAX_Ry & " bits"
                        End If

                        ' The parameter and diagnostic labels are reused here to show RWr and RWw
                        ' words.
                        If SpaceMemory_In_RWr_BytesOccupied <= SpaceMemory_MAX_RWr Then
                            Parameter_Size_Network.ForeColor = Color.Black
                            Parameter_Size_Network.Text = "Inputs RWr (words) = " & SpaceMemory_In_RWr_BytesOccupied
                        Else
                            Parameter_Size_Network.ForeColor = Color.Red
                            Parameter_Size_Network.Text = "Inputs RWr (words) = " & SpaceMemory_In_RWr_BytesOccupied & ">" & SpaceMemory_MAX_RWr & " words"
                        End If


                        If SpaceMemory_Out_RWw_BytesOccupied <= SpaceMemory_MAX_RWw Then
                            Diagnostic_Size_Network.ForeColor = Color.Black
                            Diagnostic_Size_Network.Text = "Outputs RWw (words) = " & SpaceMemory_Out_RWw_BytesOccupied
                        Else
                            Diagnostic_Size_Network.ForeColor = Color.Red
                            Diagnostic_Size_Network.Text = "Outputs RWw (words) = " & SpaceMemory_Out_RWw_BytesOccupied & ">" & SpaceMemory_MAX_RWw & " words"
                        End If

                    Next
                    ' The final totals are copied to the shared fields only after both passes, so
                    ' they include the base and every row.
                    Memory_Size_Rx = SpaceMemory_In_Rx
                    Memory_Size_Ry = SpaceMemory_Out_Ry
                    Memory_Size_RWr = SpaceMemory_In_RWr_BytesOccupied
                    Memory_Size_RWw = SpaceMemory_Out_RWw_BytesOccupied
                ' Works like the previous case but reads Module_Type_BT for the bases, uses
                ' smaller limits and hands running totals to STA_OCCUPIED on every row. It leaves
                ' the two station text controls as they are, where the other cases hide them.
                Case "NZ2FT-BT"

                    ' Export enablement reads Module_Type_TSN from each row, with the same
                    ' more-than-one-row rule as the previous case.
                    If ModuleInfo.Rows.Count > 1 Then
                        Dim TSN_Module_Found As Boolean = False
                        For Ligne = 0 To ModuleInfo.Rows.Count - 1 Step 1
                            If Not MODULE_Tab(Ligne).Module_Type_TSN = 0 Then TSN_Module_Found = True
                        Next
                        ExportCCLinkToGXWork3ToolStripMenuItem.Enabled = TSN_Module_Found
                    Else
                        ExportCCLinkToGXWork3ToolStripMenuItem.Enabled = False
                    End If

                    Dim SpaceMemory_In_Rx As Integer
                    Dim SpaceMemory_In_Rx_Tmp As Integer
                    Dim SpaceMemory_In_Rx_Bytes As Integer
                    Dim SpaceMemory_In_Rx_Words As Integer

                    Dim SpaceMemory_Out_Ry As Integer
                    Dim SpaceMemory_Out_Ry_Tmp As Integer
                    Dim SpaceMemory_Out_Ry_Bytes As Integer
                    Dim SpaceMemory_Out_Ry_Words As Integer

                    Dim SpaceMemory_In_RWr_Offset As Integer
                    Dim SpaceMemory_In_RWr_BytesOccupied As Integer
                    Dim SpaceMemory_Out_RWw_BytesOccupied As Integer

                    SpaceMemory_In_Rx_Bytes = 0
                    SpaceMemory_In_Rx_Words = 0
                    SpaceMemory_Out_Ry_Bytes = 0
                    SpaceMemory_Out_Ry_Words = 0

                    SpaceMemory_In_Rx = 0
                    SpaceMemory_Out_Ry = 0
                    SpaceMemory_In_RWr_Offset = 0
                    SpaceMemory_In_Rx_Tmp = 0
                    SpaceMemory_Out_Ry_Tmp = 0
                    SpaceMemory_In_RWr_BytesOccupied = 0
                    SpaceMemory_Out_RWw_BytesOccupied = 0

                    ' Rx and Ry are limited to 112 * 8 = 896 bits, and RWr and RWw to 128 words.
                    SpaceMemory_MAX_Rx = 112 * 8
                    SpaceMemory_MAX_Ry = 112 * 8
                    SpaceMemory_MAX_RWr = 128
                    SpaceMemory_MAX_RWw = 128

                    ' Same base calculation as the previous case, driven by Module_Type_BT: type 1
                    ' makes Rx start at 32, type 2 makes Ry start at 32, types 3, 4 and 5 give RWr
                    ' and/or RWw a base of 4.
                    For Ligne = 0 To ModuleInfo.Rows.Count - 1 Step 1

                        If MODULE_Tab(Ligne).Module_Type_BT = 1 Then
                            SpaceMemory_In_Rx_Tmp = 16
                            SpaceMemory_Out_Ry_Tmp = 16
                        End If
                        If MODULE_Tab(Ligne).Module_Type_BT = 2 Then
                            SpaceMemory_In_RWr_Offset = 16
                        End If
                        If MODULE_Tab(Ligne).Module_Type_BT = 3 Then
                            SpaceMemory_In_Rx_Bytes = 1
                            SpaceMemory_In_Rx_Words = 3
                        End If
                        If MODULE_Tab(Ligne).Module_Type_BT = 4 Then
                            SpaceMemory_Out_Ry_Bytes = 1
                            SpaceMemory_Out_Ry_Words = 3
                        End If
                        If MODULE_Tab(Ligne).Module_Type_BT = 5 Then
                            SpaceMemory_In_Rx_Bytes = 1
                            SpaceMemory_In_Rx_Words = 3
                            SpaceMemory_Out_Ry_Bytes = 1
                            SpaceMemory_Out_Ry_Words = 3
                        End If

                        ' Example: rows of types 2 and 4 give Rx 0, Ry 32, RWr 0 and RWw 4.
                        SpaceMemory_In_Rx = SpaceMemory_In_Rx_Tmp + SpaceMemory_Out_Ry_Tmp
                        SpaceMemory_Out_Ry = 2 * SpaceMemory_In_RWr_Offset
                        SpaceMemory_In_RWr_BytesOccupied = SpaceMemory_In_Rx_Words + SpaceMemory_In_Rx_Bytes
                        SpaceMemory_Out_RWw_BytesOccupied = SpaceMemory_Out_Ry_Words + SpaceMemory_Out_Ry_Bytes

                    Next

                    ' Adds each row's process data; the labels and the BT_ fields are refreshed
                    ' after every row.
                    For Ligne = 0 To ModuleInfo.Rows.Count - 1 Step 1

                        SpaceMemory_In_Rx = SpaceMemory_In_Rx + MODULE_Tab(Ligne).Process_Data_RX
                        SpaceMemory_Out_Ry = SpaceMemory_Out_Ry + MODULE_Tab(Ligne).Process_Data_RY
                        SpaceMemory_In_RWr_BytesOccupied = SpaceMemory_In_RWr_BytesOccupied + MODULE_Tab(Ligne).Process_Data_RWr
                        SpaceMemory_Out_RWw_BytesOccupied = SpaceMemory_Out_RWw_BytesOccupied + MODULE_Tab(Ligne).Process_Data_RWw

                        If SpaceMemory_In_Rx <= SpaceMemory_MAX_Rx Then
                            Input_Size_Network.ForeColor = Color.Black
                            Input_Size_Network.Text = "Inputs Rx (bits) = " & SpaceMemory_In_Rx
                        Else
                            Input_Size_Network.ForeColor = Color.Red
                            Input_Size_Network.Text = "Inputs Rx (bits) = " & SpaceMemory_In_Rx & ">" & SpaceMemory_MAX_Rx & " bits"
                        End If

                        If SpaceMemory_Out_Ry <= SpaceMemory_MAX_Ry Then
                            Output_Size_Network.ForeColor = Color.Black
                            Output_Size_Network.Text = "Outputs Ry (bits) = " & SpaceMemory_Out_Ry
                        Else
                            Output_Size_Network.ForeColor = Color.Red
                            Output_Size_Network.Text = "Outputs Ry (bits) = " & SpaceMemory_Out_Ry & ">" & SpaceMemory_MAX_Ry & " bits"
                        End If

                        If SpaceMemory_In_RWr_BytesOccupied <= SpaceMemory_MAX_RWr Then
                            Parameter_Size_Network.ForeColor = Color.Black
                            Parameter_Size_Network.Text = "Inputs RWr (words) = " & SpaceMemory_In_RWr_BytesOccupied
                        Else
                            Parameter_Size_Network.ForeColor = Color.Red
                            Parameter_Size_Network.Text = "Inputs RWr (words) = " & SpaceMemory_In_RWr_BytesOccupied & ">" & SpaceMemory_MAX_RWr & " words"
                        End If


                        If SpaceMemory_Out_RWw_BytesOccupied <= SpaceMemory_MAX_RWw Then
                            Diagnostic_Size_Network.ForeColor = Color.Black
                            Diagnostic_Size_Network.Text = "Outputs RWw (words) = " & SpaceMemory_Out_RWw_BytesOccupied
                        Else
                            Diagnostic_Size_Network.ForeColor = Color.Red
                            Diagnostic_Size_Network.Text = "Outputs RWw (words) = " & SpaceMemory_Out_RWw_BytesOccupied & ">" & SpaceMemory_MAX_RWw & " words"
                        End If

                        ' The running totals and the limits go into the BT_ fields before
                        ' STA_OCCUPIED is called, so each call sees the sums up to the current
                        ' row; the last call sees the full totals.
                        BT_Memory_Size_Rx_Total = SpaceMemory_In_Rx
                        BT_Memory_Size_Ry_Total = SpaceMemory_Out_Ry
                        BT_Memory_Size_RWr_Total = SpaceMemory_In_RWr_BytesOccupied
                        BT_Memory_Size_RWw_Total = SpaceMemory_Out_RWw_BytesOccupied

                        BT_Memory_MAX_Size_Rx_Total = SpaceMemory_MAX_Rx
                        BT_Memory_MAX_Size_Ry_Total = SpaceMemory_MAX_Ry
                        BT_Memory_MAX_Size_RWr_Total = SpaceMemory_MAX_RWr
                        BT_Memory_MAX_Size_RWw_Total = SpaceMemory_MAX_RWw

                        ' Called once per row, so with N rows it runs N times; only the last call
                        ' is based on all modules.
                        STA_OCCUPIED()
                    Next
                    ' After the loop the final totals go into the same shared fields that the
                    ' previous case fills.
                    Memory_Size_Rx = SpaceMemory_In_Rx
                    Memory_Size_Ry = SpaceMemory_Out_Ry
                    Memory_Size_RWr = SpaceMemory_In_RWr_BytesOccupied
                    Memory_Size_RWw = SpaceMemory_Out_RWw_BytesOccupied
                ' This head counts inputs and outputs in bits against 4096 (shown as 512 bytes)
                ' with a 2-byte allowance, and parameters and diagnostics against a larger limit.
                Case "NZ2FT-PN"
                    ExportCCLinkToGXWork3ToolStripMenuItem.Enabled = False
                    StationOccuped_TXT.Visible = False
                    Expended_Cycle_TXT.Visible = False

                    ' Applies to inputs and outputs only; the test adds 16 bits to the total
                    ' before comparing.
                    SpaceMemory_MAX = 4096

                    ' Parameters and diagnostics use this limit, 34896 bits, shown as 34896 / 8 =
                    ' 4362 bytes.
                    Dim SpaceMemory_MAX_ADM As Integer
                    SpaceMemory_MAX_ADM = 34896

                    Dim SpaceMemory_In As Integer
                    Dim SpaceMemory_Out As Integer
                    Dim SpaceMemory_Param As Integer
                    Dim SpaceMemory_Diag As Integer

                    SpaceMemory_In = 0
                    SpaceMemory_Out = 0
                    SpaceMemory_Param = 0
                    SpaceMemory_Diag = 0

                    For Ligne = 0 To ModuleInfo.Rows.Count - 1 Step 1

                        SpaceMemory_In = SpaceMemory_In + MODULE_Tab(Ligne).Input_Process_DataProfinet
                        SpaceMemory_Out = SpaceMemory_Out + MODULE_Tab(Ligne).Output_Process_DataProfinet
                        SpaceMemory_Param = SpaceMemory_Param + MODULE_Tab(Ligne).ParameterProfinet
                        SpaceMemory_Diag = SpaceMemory_Diag + MODULE_Tab(Ligne).Diagnostic_DataProfinet

                        ' The limit test adds 16 bits to the bit total, the 2 bytes the label adds
                        ' to the byte figure. Example: 80 bits passes the test as 96 <= 4096 and
                        ' shows 80 / 8 + 2 = 12.
                        If SpaceMemory_In + 16 <= SpaceMemory_MAX Then
                            ' A zero total shows 0 rather than the 2-byte figure, which appears
                            ' only once there is some data.
                            If SpaceMemory_In > 0 Then
                                Input_Size_Network.ForeColor = Color.Black
                                Input_Size_Network.Text = "Inputs Size (bytes) = " & SpaceMemory_In / 8 + 2
                            Else
                                Input_Size_Network.ForeColor = Color.Black
                                Input_Size_Network.Text = "Inputs Size (bytes) = 0"
                            End If
                        Else
                            ' The over-limit text also includes the extra 2 bytes. Example: 4088
                            ' bits fails because 4104 > 4096 and shows "513>512 bytes".
                            Input_Size_Network.ForeColor = Color.Red
                            Input_Size_Network.Text = "Inputs Size (bytes) = " & SpaceMemory_In / 8 + 2 & ">" & SpaceMemory_MAX / 8 & " bytes"
                        End If

                        If SpaceMemory_Out + 16 <= SpaceMemory_MAX Then
                            If SpaceMemory_Out > 0 Then
                                Output_Size_Network.ForeColor = Color.Black
                                Output_Size_Network.Text = "Outputs Size (bytes) = " & SpaceMemory_Out / 8 + 2
                            Else
                                Output_Size_Network.ForeColor = Color.Black
                                Output_Size_Network.Text = "Outputs Size (bytes) = 0"
                            End If
                        Else
                            Output_Size_Network.ForeColor = Color.Red
                            Output_Size_Network.Text = "Outputs Size (bytes) = " & SpaceMemory_Out / 8 + 2 & ">" & SpaceMemory_MAX / 8 & " bytes"
                        End If

                        ' Parameters and diagnostics get no 2-byte allowance and are shown as a
                        ' plain division by 8.
                        If SpaceMemory_Param <= SpaceMemory_MAX_ADM Then
                            Parameter_Size_Network.ForeColor = Color.Black
                            Parameter_Size_Network.Text = "Parameters Size (bytes) = " & SpaceMemory_Param / 8
                        Else
                            Parameter_Size_Network.ForeColor = Color.Red
                            Parameter_Size_Network.Text = "Parameters Size (bytes) = " & SpaceMemory_Param / 8 & ">" & SpaceMemory_MAX_ADM / 8 & " bytes"
                        End If

                        If SpaceMemory_Diag <= SpaceMemory_MAX_ADM Then
                            Diagnostic_Size_Network.ForeColor = Color.Black
                            Diagnostic_Size_Network.Text = "Diagnostic Size (bytes) = " & SpaceMemory_Diag / 8
                        Else
                            Diagnostic_Size_Network.ForeColor = Color.Red
                            Diagnostic_Size_Network.Text = "Diagnostic Size (bytes) = " & SpaceMemory_Diag / 8 & ">" & SpaceMemory_MAX_ADM / 8 & " bytes"
                        End If

                    Next

            End Select

        End If
    End Sub

#Region "Create and save setup"
    ''' <summary>
    ''' After a Yes/No prompt, fills all module data with Automatic_fill; answering No changes
    ''' nothing.
    ''' </summary>
    Private Sub Default_Value_Click(sender As Object, e As EventArgs) Handles Default_Value.Click
        Dim Erreur_Message As String

        Erreur_Message = "Are you sure you want to fill" & vbCrLf & "all data using the default values (with maximum I/O consumption) ?"

        ' The answer is stored in the form-level result_Exit field, not in a local variable.
        result_Exit = MessageBox.Show(Erreur_Message, "Question - Fill using default values", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If result_Exit = DialogResult.Yes Then
            Automatic_fill()
        End If
    End Sub

    ''' <summary>
    ''' After a Yes/No prompt, fills all module data with Automatic_Mini_Fill; answering No changes
    ''' nothing.
    ''' </summary>
    Private Sub Minimum_Value_Click(sender As Object, e As EventArgs) Handles Minimum_Value.Click
        Dim Erreur_Message As String

        Erreur_Message = "Are you sure you want to fill all data" & vbCrLf & "using the minimum values (without I/O consumption) ?"

        result_Exit = MessageBox.Show(Erreur_Message, "Question - Fill using default values", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If result_Exit = DialogResult.Yes Then
            Automatic_Mini_Fill()
        End If
    End Sub

    ''' <summary>
    ''' Asks for a CSV path and passes it to CreerFichier; nothing is written if the dialog is
    ''' cancelled.
    ''' </summary>
    Private Sub ExportToCSVToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToCSVToolStripMenuItem.Click
        ' SaveFileDialog_module is shared with the configuration save, so the filter, title and
        ' filter index are set again on each use so that settings from the other handler do not
        ' carry over.
        SaveFileDialog_module.Filter = "CSV File|*.csv"
        SaveFileDialog_module.Title = "Save a configuration"
        SaveFileDialog_module.FilterIndex = 1
        ' RestoreDirectory puts the process's current directory back after the dialog closes.
        SaveFileDialog_module.RestoreDirectory = True
        ' And evaluates both sides, so the file name is checked even after a cancel; the write
        ' runs only on OK with a non-empty name.
        If SaveFileDialog_module.ShowDialog() = DialogResult.OK And SaveFileDialog_module.FileName <> "" Then
            CreerFichier(SaveFileDialog_module.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Asks for a path with the configuration-file filter and passes it to SaveFile; a cancel or an
    ''' empty name skips the save.
    ''' </summary>
    Private Sub SaveConfigurationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveConfigurationToolStripMenuItem.Click
        SaveFileDialog_module.Filter = "Slice IO File|*.SIO"
        SaveFileDialog_module.Title = "Save a configuration"
        SaveFileDialog_module.FilterIndex = 1
        SaveFileDialog_module.RestoreDirectory = True
        If SaveFileDialog_module.ShowDialog() = DialogResult.OK And SaveFileDialog_module.FileName <> "" Then
            ' The chosen path goes to SaveFile exactly as the dialog returns it.
            SaveFile(SaveFileDialog_module.FileName)
        End If
    End Sub

#End Region

End Class
