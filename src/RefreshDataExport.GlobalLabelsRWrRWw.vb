' Builds XML `<member>` fragments that give each named signal of a head station or I/O module an
' address, plus the form handlers that guard the inputs for that export. Each Global_ function
' asks AddressCalculationBit or AddressCalculationWord for an address list, starting from one of
' the shared running offsets (OffsetRy, OffsetRWr or OffsetRWw). It places chosen entries of that
' list into the XML text and then advances the same offset by the span of its block, so the next
' call's block starts right after it. Because of this, the order of calls fixes every address, and
' the offsets must be zeroed before a run, as ExportDeviceListToPDF does. Option Compare Text
' makes the string comparisons below case-insensitive, including the Select Case tests on device
' types.
Option Compare Text
Partial Public Class RefreshDataExport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Emits one System_Area member from the first entry of the bit address list at the current
    ''' OffsetRy. Afterwards it advances OffsetRy by one word's worth for the given device type, so
    ''' a following block starts past it.
    ''' </summary>
    Private Function Global_System_Area_HeadStation_Ry_2(ByVal DeviceType As String, ByVal StartAdress As String, ByVal DataSize As Integer) As String

        Dim System_Area_HeadStation_Ry_2 As String = ""
        ' The list is taken before OffsetRy moves, so this member gets the offset as it stood on
        ' entry. The advance in the Select Case below only affects the next caller.
        Dim AddressList As String() = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRy)

        System_Area_HeadStation_Ry_2 = "<member name=""System_Area_HeadStation_Ry_2"">
                    <struct>
                      <member name = ""System_Area"" address=""" & AddressList(0) & """ />
                    </struct>
                  </member>"

        ' Bit devices advance by 16 points and word devices by 1 word. A device type that matches
        ' no case leaves OffsetRy where it was.
        Select Case DeviceType
            Case "X", "Y"
                ' With FX5Calculation checked, X/Y addresses count in octal. OffsetRyOctal keeps
                ' the true decimal count, and OffsetRy receives that count's octal digits read
                ' back as a decimal number. From 0, the first call gives OffsetRyOctal 16 and
                ' Oct(16) = "20", so OffsetRy = 20. The next call gives 32 and "40", so OffsetRy =
                ' 40.
                If FX5Calculation.Checked Then
                    OffsetRyOctal = OffsetRyOctal + 16
                    ' OffsetRyOctal must be reset together with OffsetRy, or these two values stop
                    ' matching. ExportDeviceListToPDF zeroes both.
                    OffsetRy = CInt(Oct(OffsetRyOctal))
                Else
                    OffsetRy = OffsetRy + 16
                End If
            ' With Option Compare Text, "m" or "zr" typed in lowercase still match these cases.
            Case "B", "M", "L"
                OffsetRy = OffsetRy + 16
            Case "D", "R", "ZR", "RD", "W"
                OffsetRy = OffsetRy + 1
        End Select

        Return System_Area_HeadStation_Ry_2
    End Function
    ''' <summary>
    ''' Emits the head-station system area for RWr from the first word address at OffsetRWr. It then
    ''' reserves three words for it.
    ''' </summary>
    Private Function Global_System_Area_HeadStation_RWr(ByVal DeviceType As String, ByVal StartAdress As String, ByVal DataSize As Integer) As String
        Dim AddressList As String() = AddressCalculationWord(DeviceType, StartAdress, DataSize, OffsetRWr)

        Dim System_Area_HeadStation_RWr As String = "<member name=""System_Area_HeadStation_RWr"">
                    <struct>
                      <member name=""System_Area"" address=""" & AddressList(0) & """ />
                    </struct>
                  </member>"

        ' The head-station RWr system area spans three words here. Its RWw counterpart below
        ' reserves four.
        OffsetRWr = OffsetRWr + 3
        Return System_Area_HeadStation_RWr
    End Function
    ''' <summary>
    ''' Maps the 16 bits of one status word, indices 0 to 15 of the bit list at OffsetRWr, to named
    ''' diagnosis flags. It then moves OffsetRWr on by that single word.
    ''' </summary>
    Private Function Global_Status_Word_HeadStation_RWr_CCLink(ByVal DeviceType As String, ByVal StartAdress As String, ByVal DataSize As Integer) As String
        ' The bit list is taken over a word area at the word offset OffsetRWr, so entry n is bit n
        ' of that status word.
        Dim AddressList As String() = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRWr)

        Dim Status_Word_HeadStation_RWr As String = "<member name=""Status_Word_HeadStation_RWr"">
                    <struct>
                      <member name=""Summarized_Module_Diagnosis"" address=""" & AddressList(0) & """ />
                      <member name=""Station_pending"" address=""" & AddressList(1) & """ />
                      <member name=""Error_bit2"" address=""" & AddressList(2) & """ />
                      <member name=""Systembus_error"" address=""" & AddressList(3) & """ />
                      <member name=""Error_bit4"" address=""" & AddressList(4) & """ />
                      <member name=""Error_bit5"" address=""" & AddressList(5) & """ />
                      <member name=""IO_Configuration_Error"" address=""" & AddressList(6) & """ />
                      <member name=""Error_bit7"" address=""" & AddressList(7) & """ />
                      <member name=""Error_bit8"" address=""" & AddressList(8) & """ />
                      <member name=""Error_bit9"" address=""" & AddressList(9) & """ />
                      <member name=""Force_Mode_Active"" address=""" & AddressList(10) & """ />
                      <member name=""Error_bit11"" address=""" & AddressList(11) & """ />
                      <member name=""Error_bit12"" address=""" & AddressList(12) & """ />
                      <member name=""Voltage_Uout_Error"" address=""" & AddressList(13) & """ />
                      <member name=""Voltage_UIn_Error"" address=""" & AddressList(14) & """ />
                      <member name=""Error_bit15"" address=""" & AddressList(15) & """ />
                    </struct>
                  </member>"

        ' Only one word is consumed, so the next module's data starts in the word right after the
        ' status word.
        OffsetRWr = OffsetRWr + 1
        Return Status_Word_HeadStation_RWr
    End Function

    ''' <summary>
    ''' Same layout and same one-word advance as Global_Status_Word_HeadStation_RWr_CCLink. Only
    ''' bits 4 and 5 carry different names here: the speed and class setting status.
    ''' </summary>
    Private Function Global_Status_Word_HeadStation_RWr_CCLink_TSN(ByVal DeviceType As String, ByVal StartAdress As String, ByVal DataSize As Integer) As String
        Dim AddressList As String() = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRWr)

        Dim Status_Word_HeadStation_RWr As String = "<member name=""Status_Word_HeadStation_RWr"">
                    <struct>
                      <member name=""Summarized_Module_Diagnosis"" address=""" & AddressList(0) & """ />
                      <member name=""Station_pending"" address=""" & AddressList(1) & """ />
                      <member name=""Error_bit2"" address=""" & AddressList(2) & """ />
                      <member name=""Systembus_error"" address=""" & AddressList(3) & """ />
                      <member name=""Communication_Speed_Setting_Status"" address=""" & AddressList(4) & """ />
                      <member name=""CCLinkIETSN_Class_Setting_Status"" address=""" & AddressList(5) & """ />
                      <member name=""IO_Configuration_Error"" address=""" & AddressList(6) & """ />
                      <member name=""Error_bit7"" address=""" & AddressList(7) & """ />
                      <member name=""Error_bit8"" address=""" & AddressList(8) & """ />
                      <member name=""Error_bit9"" address=""" & AddressList(9) & """ />
                      <member name=""Force_Mode_Active"" address=""" & AddressList(10) & """ />
                      <member name=""Error_bit11"" address=""" & AddressList(11) & """ />
                      <member name=""Error_bit12"" address=""" & AddressList(12) & """ />
                      <member name=""Voltage_Uout_Error"" address=""" & AddressList(13) & """ />
                      <member name=""Voltage_UIn_Error"" address=""" & AddressList(14) & """ />
                      <member name=""Error_bit15"" address=""" & AddressList(15) & """ />
                    </struct>
                  </member>"

        OffsetRWr = OffsetRWr + 1
        Return Status_Word_HeadStation_RWr
    End Function

    ''' <summary>
    ''' Maps four consecutive words, indices 0 to 3 of the word list at OffsetRWr, to AI0 to AI3,
    ''' then advances four words. Position becomes part of the member name: Position 3 yields
    ''' "NZ2FTS_60AD4_Pos3_Data".
    ''' </summary>
    Private Function Global_NZ2FTS_60AD4_RWr(ByVal DeviceType As String, ByVal StartAdress As String, ByVal DataSize As Integer, ByVal Position As Integer) As String

        Dim AddressList As String() = AddressCalculationWord(DeviceType, StartAdress, DataSize, OffsetRWr)

        Dim NZ2FTS_60AD4_RWr As String =
                  "
                  <member name=""NZ2FTS_60AD4_Pos" & Position & "_Data"">
                    <struct>
                      <member name=""AI0"" address=""" & AddressList(0) & """ />
                      <member name=""AI1"" address=""" & AddressList(1) & """ />
                      <member name=""AI2"" address=""" & AddressList(2) & """ />
                      <member name=""AI3"" address=""" & AddressList(3) & """ />
                    </struct>
                  </member>"

        ' This advance of four matches the four words used above, so the next block does not
        ' overlap AI3.
        OffsetRWr = OffsetRWr + 4
        Return NZ2FTS_60AD4_RWr
    End Function

    ''' <summary>
    ''' Same four-word layout as the 60AD4 block, with RTD0 to RTD3 in place of AI0 to AI3, and the
    ''' same advance of four.
    ''' </summary>
    Private Function Global_NZ2FTS_60RD4_RWr(ByVal DeviceType As String, ByVal StartAdress As String, ByVal DataSize As Integer, ByVal Position As Integer) As String

        Dim AddressList As String() = AddressCalculationWord(DeviceType, StartAdress, DataSize, OffsetRWr)

        Dim NZ2FTS_60RD4_RWr As String =
                  "
                   <member name=""NZ2FTS_60RD4_Pos" & Position & "_Data"">
                    <struct>
                      <member name=""RTD0"" address=""" & AddressList(0) & """ />
                      <member name=""RTD1"" address=""" & AddressList(1) & """ />
                      <member name=""RTD2"" address=""" & AddressList(2) & """ />
                      <member name=""RTD3"" address=""" & AddressList(3) & """ />
                    </struct>
                  </member>"

        OffsetRWr = OffsetRWr + 4
        Return NZ2FTS_60RD4_RWr

    End Function

    ''' <summary>
    ''' Builds one struct from two address lists. The first is a word list for the two counter
    ''' values. The second is a bit list for their status words, taken after OffsetRWr has moved.
    ''' The block uses eight words in all.
    ''' </summary>
    Private Function Global_NZ2FTS_D62P2_RWr(ByVal DeviceType As String, ByVal StartAdress As String, ByVal DataSize As Integer, ByVal Position As Integer) As String

        Dim AddressList As String() = AddressCalculationWord(DeviceType, StartAdress, DataSize, OffsetRWr)

        Dim NZ2FTS_D62P2_RWr_1 As String

        ' Each counter value is read at an even index (0 and 2), so every value spans two words
        ' and indices 1 and 3 are skipped. This part opens `<struct>` without closing it. The
        ' second part closes it, so only the concatenation is well-formed.
        NZ2FTS_D62P2_RWr_1 = "<member name=""NZ2FTS_D62P2_Pos" & Position & "_DataRead"">
                    <struct>
                      <member name=""I_Counter0_I_CounterValue"" address=""" & AddressList(0) & """ />
                      <member name=""I_Counter1_I_CounterValue"" address=""" & AddressList(2) & """ />"

        ' This advance has to happen before the bit list is computed below, or the status bits
        ' would land on the counter values.
        OffsetRWr = OffsetRWr + 4

        ' AddressList is replaced by a bit list that starts four words into the block. Indices 0
        ' to 15 are the first status word (counter 0) and 16 to 31 the second (counter 1).
        AddressList = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRWr)

        Dim NZ2FTS_D62P2_RWr_2 As String =
                      "
                      <member name=""I_Counter0_Status_System_Area1"" address=""" & AddressList(0) & """ />
                      <member name=""I_Counter0_Status_Comparison_Bit_Released"" address=""" & AddressList(1) & """ />
                      <member name=""I_Counter0_Status_SW_Gate_Active"" address=""" & AddressList(2) & """ />
                      <member name=""I_Counter0_Status_System_area2"" address=""" & AddressList(3) & """ />
                      <member name=""I_Counter0_Status_System_area3"" address=""" & AddressList(4) & """ />
                      <member name=""I_Counter0_Status_Internal_Gate_Active"" address=""" & AddressList(5) & """ />
                      <member name=""I_Counter0_Status_Comparison_bit_active"" address=""" & AddressList(6) & """ />
                      <member name=""I_Counter0_Status_I_Counter_direction_down"" address=""" & AddressList(7) & """ />
                      <member name=""I_Counter0_Status_I_Counter_direction_up"" address=""" & AddressList(8) & """ />
                      <member name=""I_Counter0_Status_Comparison_condition_met"" address=""" & AddressList(9) & """ />
                      <member name=""I_Counter0_Status_End_value_reached"" address=""" & AddressList(10) & """ />
                      <member name=""I_Counter0_Status_Overflow_performed"" address=""" & AddressList(11) & """ />
                      <member name=""I_Counter0_Status_Underflow_performed"" address=""" & AddressList(12) & """ />
                      <member name=""I_Counter0_Status_Zero_crossing_performed"" address=""" & AddressList(13) & """ />
                      <member name=""I_Counter0_Status_System_area4"" address=""" & AddressList(14) & """ />
                      <member name=""I_Counter0_Status_System_area5"" address=""" & AddressList(15) & """ />
                      <member name=""I_Counter1_Status_System_Area1"" address=""" & AddressList(16) & """ />
                      <member name=""I_Counter1_Status_Comparison_Bit_Released"" address=""" & AddressList(17) & """ />
                      <member name=""I_Counter1_Status_SW_Gate_Active"" address=""" & AddressList(18) & """ />
                      <member name=""I_Counter1_Status_System_area2"" address=""" & AddressList(19) & """ />
                      <member name=""I_Counter1_Status_System_area3"" address=""" & AddressList(20) & """ />
                      <member name=""I_Counter1_Status_Internal_Gate_Active"" address=""" & AddressList(21) & """ />
                      <member name=""I_Counter1_Status_Comparison_bit_active"" address=""" & AddressList(22) & """ />
                      <member name=""I_Counter1_Status_I_Counter_direction_down"" address=""" & AddressList(23) & """ />
                      <member name=""I_Counter1_Status_I_Counter_direction_up"" address=""" & AddressList(24) & """ />
                      <member name=""I_Counter1_Status_Comparison_condition_met"" address=""" & AddressList(25) & """ />
                      <member name=""I_Counter1_Status_End_value_reached"" address=""" & AddressList(26) & """ />
                      <member name=""I_Counter1_Status_Overflow_performed"" address=""" & AddressList(27) & """ />
                      <member name=""I_Counter1_Status_Underflow_performed"" address=""" & AddressList(28) & """ />
                      <member name=""I_Counter1_Status_Zero_crossing_performed"" address=""" & AddressList(29) & """ />
                      <member name=""I_Counter1_Status_System_area4"" address=""" & AddressList(30) & """ />
                      <member name=""I_Counter1_Status_System_area5"" address=""" & AddressList(31) & """ />
                    </struct>
                  </member>"

        ' A second advance of four, making eight words in total for this module before the next
        ' block starts.
        OffsetRWr = OffsetRWr + 4

        ' The result is returned by assigning to the function name. Part 1 must come first because
        ' it carries the opening tags.
        Global_NZ2FTS_D62P2_RWr = NZ2FTS_D62P2_RWr_1 & NZ2FTS_D62P2_RWr_2
    End Function

    ''' <summary>
    ''' Uses word indices 0 and 2, giving two-word values for the encoder value and the time stamp.
    ''' It then reserves four words.
    ''' </summary>
    Private Function Global_NZ2FTS_D66D1_RWr(ByVal DeviceType As String, ByVal StartAdress As String, ByVal DataSize As Integer, ByVal Position As Integer) As String

        Dim AddressList As String() = AddressCalculationWord(DeviceType, StartAdress, DataSize, OffsetRWr)
        Dim NZ2FTS_D66D1_RWr As String

        NZ2FTS_D66D1_RWr = "<member name=""NZ2FTS_D66D1_Pos" & Position & "_Data"">
                    <struct>
                      <member name=""Encoder_Value"" address=""" & AddressList(0) & """ />
                      <member name=""Time_Stamp"" address=""" & AddressList(2) & """ />
                    </struct>
                  </member>"

        OffsetRWr = OffsetRWr + 4

        Return NZ2FTS_D66D1_RWr
    End Function
    ''' <summary>
    ''' Maps thermocouple channels CH0 to CH3 to word indices 0 to 3 at OffsetRWr. Like the other
    ''' four-channel modules, it advances four words.
    ''' </summary>
    Private Function Global_NZ2FTS_60TD4_RWr(ByVal DeviceType As String, ByVal StartAdress As String, ByVal DataSize As Integer, ByVal Position As Integer) As String
        Dim AddressList As String()

        AddressList = AddressCalculationWord(DeviceType, StartAdress, DataSize, OffsetRWr)

        Dim NZ2FTS_60TD4_RWr As String =
                  "
                   <member name=""NZ2FTS_60TD4_Pos" & Position & "_Data"">
                    <struct>
                      <member name=""TC0_CH0"" address=""" & AddressList(0) & """ />
                      <member name=""TC1_CH1"" address=""" & AddressList(1) & """ />
                      <member name=""TC2_CH2"" address=""" & AddressList(2) & """ />
                      <member name=""TC3_CH3"" address=""" & AddressList(3) & """ />
                    </struct>
                  </member>"

        OffsetRWr = OffsetRWr + 4
        Return NZ2FTS_60TD4_RWr
    End Function
    ''' <summary>
    ''' Reads the first word of the block as bits for the status and length fields, then the
    ''' following word for Received_Data. The block takes eight words in total.
    ''' </summary>
    Private Function Global_NZ2FT_C24_RWr(ByVal DeviceType As String, ByVal StartAdress As String, ByVal DataSize As Integer, ByVal Position As Integer) As String

        Dim AddressList As String() = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRWr)

        ' Only the listed bit indices get members. Indices 4, 6, 9, 10, 11 and 13 of the word
        ' produce no member, and several fields are named at the first bit of a wider field (3, 5,
        ' 8, 12).
        Dim NZ2FT_C24_RWr_part1 As String =
                  "<member name=""NZ2FT_C24_Pos" & Position & "_DataRead"">
                    <struct>
                      <member name=""Status_Diag_DataInReceiveBuffer"" address=""" & AddressList(0) & """ />
                      <member name=""Status_diag_ReceiveBufferNearlyFull"" address=""" & AddressList(1) & """ />
                      <member name=""Status_diag_SystemArea"" address=""" & AddressList(2) & """ />
                      <member name=""Status_diag_RX_CNT"" address=""" & AddressList(3) & """ />
                      <member name=""Status_diag_TX_CNT_ACK"" address=""" & AddressList(5) & """ />
                      <member name=""Status_diag_STAT"" address=""" & AddressList(7) & """ />
                      <member name=""Length_Diag_Data_LengthOfData"" address=""" & AddressList(8) & """ />
                      <member name=""Length_Diag_Data_SystemArea"" address=""" & AddressList(12) & """ />
                      <member name=""Length_Diag_Data_FrameError"" address=""" & AddressList(14) & """ />
                      <member name=""Length_Diag_Data_RX_BufferOverflow"" address=""" & AddressList(15) & """ />"

        ' Moves past the single status/length word, so the word list below starts at the received
        ' data.
        OffsetRWr = OffsetRWr + 1

        ' AddressList is now a word list whose index 0 is the second word of the block.
        AddressList = AddressCalculationWord(DeviceType, StartAdress, DataSize, OffsetRWr)

        Dim NZ2FT_C24_RWr_part2 As String =
                      "
                      <member name=""Received_Data"" address=""" & AddressList(0) & """ />
                    </struct>
                  </member>"

        ' Seven more words bring this block to eight words (1 + 7). The next module starts after
        ' them.
        OffsetRWr = OffsetRWr + 7
        Return NZ2FT_C24_RWr_part1 & NZ2FT_C24_RWr_part2
    End Function

    ''' <summary>
    ''' Emits the RWw head-station system area from the first word at OffsetRWw. It then reserves
    ''' four words, one more than the RWr head-station area.
    ''' </summary>
    Private Function Global_System_Area_HeadStation_RWw(ByVal DeviceType As String, ByVal StartAdress As String, ByVal DataSize As Integer) As String
        Dim AddressList As String() = AddressCalculationWord(DeviceType, StartAdress, DataSize, OffsetRWw)

        Dim System_Area_HeadStation_RWw As String = "<member name=""System_Area_HeadStation_RWw"">
                    <struct>
                      <member name=""System_Area"" address=""" & AddressList(0) & """ />
                    </struct>
                  </member>"

        OffsetRWw = OffsetRWw + 4
        Return System_Area_HeadStation_RWw
    End Function
    ''' <summary>
    ''' Maps four output words, indices 0 to 3 at OffsetRWw, to AO0 to AO3 and advances four words.
    ''' Position appears in the name as in the input modules.
    ''' </summary>
    Private Function Global_NZ2FTS_60DA4_RWw(ByVal DeviceType As String, ByVal StartAdress As String, ByVal DataSize As Integer, ByVal Position As Integer) As String
        Dim AddressList As String() = AddressCalculationWord(DeviceType, StartAdress, DataSize, OffsetRWw)

        Dim NZ2FTS_60DA4_RWw As String =
                  "
                  <member name=""NZ2FTS_60DA4_Pos" & Position & "_Data"">
                    <struct>
                      <member name=""AO0"" address=""" & AddressList(0) & """ />
                      <member name=""AO1"" address=""" & AddressList(1) & """ />
                      <member name=""AO2"" address=""" & AddressList(2) & """ />
                      <member name=""AO3"" address=""" & AddressList(3) & """ />
                    </struct>
                  </member>"

        OffsetRWw = OffsetRWw + 4
        Return NZ2FTS_60DA4_RWw
    End Function
    ''' <summary>
    ''' Output counterpart of Global_NZ2FTS_D62P2_RWr. Two-word comparison values come from a word
    ''' list, then control-word bits from a bit list taken four words later. The block spans eight
    ''' words and is assembled from two halves.
    ''' </summary>
    Private Function Global_NZ2FTS_D62P2_RWw(ByVal DeviceType As String, ByVal StartAdress As String, ByVal DataSize As Integer, ByVal Position As Integer) As String
        Dim NZ2FTS_D62P2_RWw_part1 As String = ""
        Dim NZ2FTS_D62P2_RWw_part2 As String = ""

        Dim AddressList As String() = AddressCalculationWord(DeviceType, StartAdress, DataSize, OffsetRWw)

        ' Indices 0 and 2 give each comparison value two words. As in the read variant, this half
        ' leaves `<struct>` open for part 2 to close.
        NZ2FTS_D62P2_RWw_part1 = "<member name=""NZ2FTS_D62P2_Pos" & Position & "_DataWrite"">
                    <struct>
                      <member name=""O_Counter0_Comparison_Value"" address=""" & AddressList(0) & """ />
                      <member name=""O_Counter1_Comparison_Value"" address=""" & AddressList(2) & """ />"

        ' The advance must come before the bit list is taken, so the control words start four
        ' words into the block.
        OffsetRWw = OffsetRWw + 4

        ' Bits 0 to 15 are counter 0's control word and 16 to 31 counter 1's. Indices 4, 8, 12 to
        ' 15, 20, 24 and 28 to 31 get no member.
        AddressList = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRWw)
        NZ2FTS_D62P2_RWw_part2 =
                      "
                      <member name=""O_Counter0_Controlword_System_area1"" address=""" & AddressList(0) & """ />
                      <member name=""O_Counter0_Controlword_Release_comparison_bit"" address=""" & AddressList(1) & """ />
                      <member name=""O_Counter0_Controlword_Set_SW_gate"" address=""" & AddressList(2) & """ />
                      <member name=""O_Counter0_Controlword_System_area2"" address=""" & AddressList(3) & """ />
                      <member name=""O_Counter0_Controlword_Load_set_value"" address=""" & AddressList(5) & """ />
                      <member name=""O_Counter0_Controlword_Reset_status_bits"" address=""" & AddressList(6) & """ />
                      <member name=""O_Counter0_Controlword_System_area3"" address=""" & AddressList(7) & """ />
                      <member name=""O_Counter0_Controlword_Deactivate_comparison_bit"" address=""" & AddressList(9) & """ />
                      <member name=""O_Counter0_Controlword_Reset_SW_gate"" address=""" & AddressList(10) & """ />
                      <member name=""O_Counter0_Controlword_System_area4"" address=""" & AddressList(11) & """ />
                      <member name=""O_Counter1_Controlword_System_area1"" address=""" & AddressList(16) & """ />
                      <member name=""O_Counter1_Controlword_Release_comparison_bit"" address=""" & AddressList(17) & """ />
                      <member name=""O_Counter1_Controlword_Set_SW_gate"" address=""" & AddressList(18) & """ />
                      <member name=""O_Counter1_Controlword_System_area2"" address=""" & AddressList(19) & """ />
                      <member name=""O_Counter1_Controlword_Load_set_value"" address=""" & AddressList(21) & """ />
                      <member name=""O_Counter1_Controlword_Reset_status_bits"" address=""" & AddressList(22) & """ />
                      <member name=""O_Counter1_Controlword_System_area3"" address=""" & AddressList(23) & """ />
                      <member name=""O_Counter1_Controlword_Deactivate_comparison_bit"" address=""" & AddressList(25) & """ />
                      <member name=""O_Counter1_Controlword_Reset_SW_gate"" address=""" & AddressList(26) & """ />
                      <member name=""O_Counter1_Controlword_System_area4"" address=""" & AddressList(27) & """ />
                    </struct>
                  </member>"

        ' Second advance of four; the whole output block reserves eight words.
        OffsetRWw = OffsetRWw + 4
        Global_NZ2FTS_D62P2_RWw = NZ2FTS_D62P2_RWw_part1 & NZ2FTS_D62P2_RWw_part2

    End Function
    ''' <summary>
    ''' Output counterpart of Global_NZ2FT_C24_RWr. The first word at OffsetRWw is split into bits,
    ''' the next word carries Transmission_Data, and the block takes eight words.
    ''' </summary>
    Private Function Global_NZ2FT_C24_RWw(ByVal DeviceType As String, ByVal StartAdress As String, ByVal DataSize As Integer, ByVal Position As Integer) As String

        Dim AddressList As String() = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRWw)
        ' Like the read side, only the named bit indices appear. Wider fields such as
        ' Length_TX_Byte_CNT are given at their first bit (8).
        Dim NZ2FT_C24_RWw_part1 As String =
                  "<member name= ""NZ2FT_C24_Pos" & Position & "_DataWrite"">
                    <struct>
                      <member name=""Status_Diag_RXBUF_FLUSH"" address=""" & AddressList(0) & """ />
                      <member name=""Status_Diag_TXBUF_FLUSH"" address=""" & AddressList(1) & """ />
                      <member name=""Status_Diag_TX_HWBUFFER"" address=""" & AddressList(2) & """ />
                      <member name=""Status_Diag_TX_CNT"" address=""" & AddressList(3) & """ />
                      <member name=""Status_Diag_RX_CNT_ACK"" address=""" & AddressList(5) & """ />
                      <member name=""Status_Diag_STATRES"" address=""" & AddressList(7) & """ />
                      <member name=""Length_TX_Byte_CNT"" address=""" & AddressList(8) & """ />
                      <member name=""Length_SystemArea"" address=""" & AddressList(12) & """ />"

        ' Steps past the one control/length word so Transmission_Data gets the following word.
        OffsetRWw = OffsetRWw + 1

        AddressList = AddressCalculationWord(DeviceType, StartAdress, DataSize, OffsetRWw)

        Dim NZ2FT_C24_RWw_part2 As String =
                      "
                      <member name=""Transmission_Data"" address=""" & AddressList(0) & """ />
                    </struct>
                  </member>"

        ' One word plus seven equals the eight-word span of the module.
        OffsetRWw = OffsetRWw + 7
        Return NZ2FT_C24_RWw_part1 & NZ2FT_C24_RWw_part2
    End Function


    ''' <summary>
    ''' Editing any of these input boxes sets its background back to white, undoing whatever color
    ''' was there before.
    ''' </summary>
    Private Sub RxStartAddress_TextChanged(sender As Object, e As EventArgs) Handles RxStartAddress.TextChanged
        RxStartAddress.BackColor = Color.White
    End Sub

    Private Sub RyStartAddress_TextChanged(sender As Object, e As EventArgs) Handles RyStartAddress.TextChanged
        RyStartAddress.BackColor = Color.White
    End Sub
    Private Sub RWrStartAddress_TextChanged(sender As Object, e As EventArgs) Handles RWrStartAddress.TextChanged
        RWrStartAddress.BackColor = Color.White
    End Sub

    Private Sub RWwStartAddress_TextChanged(sender As Object, e As EventArgs) Handles RWwStartAddress.TextChanged
        RWwStartAddress.BackColor = Color.White
    End Sub

    Private Sub VariableLineNumber_Text_TextChanged(sender As Object, e As EventArgs) Handles VariableLineNumber_Text.TextChanged
        VariableLineNumber_Text.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' The export button is usable only while a label name is entered. Clearing the box disables it
    ''' again at once.
    ''' </summary>
    Private Sub Global_Label_Name_TextChanged(sender As Object, e As EventArgs) Handles Global_Label_Name.TextChanged
        If Global_Label_Name.Text = "" Then
            BP_Export.Enabled = False
        Else
            BP_Export.Enabled = True
        End If
        Global_Label_Name.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Forces the device type to one of the listed values. An unknown entry is replaced by "Y".
    ''' Setting Text raises this event again, and the second run ends at once because "Y" is in the
    ''' list. Through Option Compare Text, lowercase entries such as "y" are accepted and left as
    ''' typed.
    ''' </summary>
    Private Sub RyDeviceType_TextChanged(sender As Object, e As EventArgs) Handles RyDeviceType.TextChanged
        Select Case RyDeviceType.Text
            Case "Y", "M", "L", "B", "D", "W", "R", "ZR", "RD"
            Case Else
                RyDeviceType.Text = "Y"
        End Select
    End Sub

    ''' <summary>
    ''' Only word device types are accepted for RWr. Anything else becomes "W", which re-raises the
    ''' event once and then matches.
    ''' </summary>
    Private Sub RWrDeviceType_TextChanged(sender As Object, e As EventArgs) Handles RWrDeviceType.TextChanged
        Select Case RWrDeviceType.Text
            Case "D", "W", "R", "ZR", "RD"
            Case Else
                RWrDeviceType.Text = "W"
        End Select
    End Sub

    ''' <summary>
    ''' Same rule as RWrDeviceType: word devices only, with "W" as the replacement value.
    ''' </summary>
    Private Sub RWwDeviceType_TextChanged(sender As Object, e As EventArgs) Handles RWwDeviceType.TextChanged
        Select Case RWwDeviceType.Text
            Case "D", "W", "R", "ZR", "RD"
            Case Else
                RWwDeviceType.Text = "W"
        End Select
    End Sub
    ''' <summary>
    ''' Prepares the save dialog, zeroes every running offset, and calls PDF with the chosen file
    ''' name.
    ''' </summary>
    Private Sub ExportDeviceListToPDF()
        SaveFileDialog_Devices.Filter = "PDF File|*.pdf"
        SaveFileDialog_Devices.Title = "Save a configuration"
        SaveFileDialog_Devices.FilterIndex = 1
        SaveFileDialog_Devices.RestoreDirectory = True

        ' All offsets are reset before the dialog, and also when the user cancels. Each export
        ' therefore lays out addresses from zero instead of continuing after a previous run.
        OffsetRx = 0
        OffsetRxOctal = 0
        OffsetRyOctal = 0
        OffsetRy = 0
        OffsetRWr = 0
        OffsetRWw = 0
        ' And evaluates both sides. PDF is called only when the dialog returns OK and the chosen
        ' file name is not empty.
        If SaveFileDialog_Devices.ShowDialog() = DialogResult.OK And SaveFileDialog_Devices.FileName <> "" Then
            PDF(SaveFileDialog_Devices.FileName)
        End If
    End Sub
End Class
