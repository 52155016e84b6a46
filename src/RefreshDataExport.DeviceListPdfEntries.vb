Option Compare Text

Imports System.Math
Imports System.Runtime.ExceptionServices
Imports System.Data.SqlClient
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports System.Security.Principal

Partial Public Class RefreshDataExport
    Inherits System.Windows.Forms.Form

#Region "NSub"

    ''' <summary>
    ''' Each returned entry has the form "name address=value;" and ends with a semicolon, the last
    ''' one included.
    ''' </summary>
    Private Function Global_StatusWord_HeadStation_Rx_PDF(DeviceType As String, StartAdress As String, DataSize As Integer) As String
        ' Entries in the returned string follow bit order, so the n-th entry is built from
        ' item_Bit(n) and the first one is the lowest address in the block.
        Dim item_List As String = ""
        ' The address list is taken from the offset before it is advanced below. Swapping the two
        ' steps would move this module onto the next module's block.
        Dim item_Bit() As String = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRx)
        ' This reads item_Bit(0) to item_Bit(15), so AddressCalculationBit must return at least 16
        ' entries or this line throws IndexOutOfRangeException.
        item_List = "Diagnostic_Alarm_Event_Notify address=" + item_Bit(0) + ";Process_Alarm_Event_Notify address=" + item_Bit(1) + ";Error_bit2 address=" + item_Bit(2) + ";Error_bit3 address=" + item_Bit(3) + ";Error_bit4 address=" + item_Bit(4) + ";Error_bit5 address=" + item_Bit(5) + ";Error_bit6 address=" + item_Bit(6) + ";Error_bit7 address=" + item_Bit(7) + ";Error_bit8 address=" + item_Bit(8) + ";Error_bit9 address=" + item_Bit(9) + ";Error_bit10 address=" + item_Bit(10) + ";Error_bit11 address=" + item_Bit(11) + ";Error_bit12 address=" + item_Bit(12) + ";Error_bit13 address=" + item_Bit(13) + ";Error_bit14 address=" + item_Bit(14) + ";Error_bit15 address=" + item_Bit(15) + ";"

        ' Option Compare Text makes these cases match regardless of letter case. A DeviceType
        ' outside both lists leaves the offset unchanged, so the next module reuses this module's
        ' addresses.
        Select Case DeviceType
            Case "X", "Y"
                ' FX5Calculation.Checked is read on every call, so toggling it between two calls
                ' of one export mixes octal and decimal stepping within the same counter.
                If FX5Calculation.Checked Then
                    ' In FX5 mode OffsetRx is rebuilt from OffsetRxOctal each time. Any step added
                    ' only to OffsetRx, as the non-FX5 branch does, is lost once this branch runs,
                    ' so both counters have to start from matching values.
                    OffsetRxOctal = OffsetRxOctal + 16
                    ' OffsetRxOctal keeps the true bit count, and OffsetRx gets its octal digits
                    ' read back as a decimal Integer through the implicit String-to-Integer
                    ' conversion of Oct. Example: 16 bits gives Oct(16) = "20", so OffsetRx = 20;
                    ' the next module gives 32, then "40", then 40. Every X/Y branch below follows
                    ' the same pattern.
                    OffsetRx = Oct(OffsetRxOctal)
                Else
                    ' Example: an OffsetRx of 32 becomes 48 here, a plain decimal step with no
                    ' octal digit form.
                    OffsetRx = OffsetRx + 16
                End If
            ' Bit devices step by a whole 16-bit block per module, the same as X/Y without FX5
            ' mode.
            Case "B", "M", "L"
                OffsetRx = OffsetRx + 16
            ' Word devices step by one word, which covers the same 16 bits.
            Case "D", "R", "ZR", "RD", "W"
                OffsetRx = OffsetRx + 1
        End Select
        ' Because every entry ends with ';', results from consecutive calls can be joined directly
        ' without adding a separator.
        Return item_List
    End Function

    ''' <summary>
    ''' Input-side list for a module with four DI entries and five System_area entries; it reads and
    ''' then advances OffsetRx exactly as Global_StatusWord_HeadStation_Rx_PDF does.
    ''' </summary>
    Private Function Global_NZ2FTS4_4DE_Rx_PDF(DeviceType As String, StartAdress As String, DataSize As Integer, Position As Integer) As String
        Dim item_List As String = ""
        ' The block starts at the current OffsetRx, so calling this for two modules in swapped
        ' order also swaps their address ranges.
        Dim item_Bit() As String = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRx)
        ' Only nine entries are read, item_Bit(0) to item_Bit(8). The offset below still moves a
        ' full 16 bits or one word, so the rest of the block stays reserved for this module.
        item_List = "DI0 address=" + item_Bit(0) + ";DI1 address=" + item_Bit(1) + ";DI2 address=" + item_Bit(2) + ";DI3 address=" + item_Bit(3) + ";System_area0 address=" + item_Bit(4) + ";System_area1 address=" + item_Bit(5) + ";System_area2 address=" + item_Bit(6) + ";System_area3 address=" + item_Bit(7) + ";System_area4 address=" + item_Bit(8) + ";"

        ' For word devices the step is 1, so the next module's block starts one word later,
        ' whatever number of bit entries this module listed.
        Select Case DeviceType
            Case "X", "Y"
                If FX5Calculation.Checked Then
                    OffsetRxOctal = OffsetRxOctal + 16
                    ' Example: with OffsetRxOctal at 48 before this call, it becomes 64 and
                    ' Oct(64) = "100", so OffsetRx becomes 100.
                    OffsetRx = Oct(OffsetRxOctal)
                Else
                    OffsetRx = OffsetRx + 16
                End If
            Case "B", "M", "L"
                OffsetRx = OffsetRx + 16
            Case "D", "R", "ZR", "RD", "W"
                OffsetRx = OffsetRx + 1
        End Select
        Return item_List
    End Function

    ''' <summary>
    ''' Eight DI entries plus one System_area entry come from item_Bit(0) to item_Bit(8); the
    ''' remaining seven positions of the 16-bit step appear in no entry.
    ''' </summary>
    Private Function Global_NZ2FTS3_8DE_Rx_PDF(DeviceType As String, StartAdress As String, DataSize As Integer, Position As Integer) As String
        Dim item_List As String = ""
        ' At least nine entries are needed from AddressCalculationBit; fewer throws
        ' IndexOutOfRangeException in the concatenation below.
        Dim item_Bit() As String = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRx)
        item_List = "DI0 address=" + item_Bit(0) + ";DI1 address=" + item_Bit(1) + ";DI2 address=" + item_Bit(2) + ";DI3 address=" + item_Bit(3) + ";DI4 address=" + item_Bit(4) + ";DI5 address=" + item_Bit(5) + ";DI6 address=" + item_Bit(6) + ";DI7 address=" + item_Bit(7) + ";System_area address=" + item_Bit(8) + ";"

        ' Same stepping as the other Rx functions, so a nine-entry module and a sixteen-entry
        ' module consume the same amount of address space.
        Select Case DeviceType
            Case "X", "Y"
                If FX5Calculation.Checked Then
                    OffsetRxOctal = OffsetRxOctal + 16
                    OffsetRx = Oct(OffsetRxOctal)
                Else
                    OffsetRx = OffsetRx + 16
                End If
            Case "B", "M", "L"
                OffsetRx = OffsetRx + 16
            Case "D", "R", "ZR", "RD", "W"
                OffsetRx = OffsetRx + 1
        End Select
        Return item_List
    End Function

    ''' <summary>
    ''' Lists all sixteen entries, item_Bit(0) to item_Bit(15), the same count as the 16-bit step
    ''' applied below for bit devices.
    ''' </summary>
    Private Function Global_NZ2FTS1_16DE_Rx_PDF(DeviceType As String, StartAdress As String, DataSize As Integer, Position As Integer) As String
        Dim item_List As String = ""
        Dim item_Bit() As String = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRx)
        item_List = "DI0 address=" + item_Bit(0) + ";DI1 address=" + item_Bit(1) + ";DI2 address=" + item_Bit(2) + ";DI3 address=" + item_Bit(3) + ";DI4 address=" + item_Bit(4) + ";DI5 address=" + item_Bit(5) + ";DI6 address=" + item_Bit(6) + ";DI7 address=" + item_Bit(7) + ";DI8 address=" + item_Bit(8) + ";DI9 address=" + item_Bit(9) + ";DI10 address=" + item_Bit(10) + ";DI11 address=" + item_Bit(11) + ";DI12 address=" + item_Bit(12) + ";DI13 address=" + item_Bit(13) + ";DI14 address=" + item_Bit(14) + ";DI15 address=" + item_Bit(15) + ";"

        ' Example without FX5 mode on an M device: an OffsetRx of 0 becomes 16, and the next
        ' module's call starts at that offset.
        Select Case DeviceType
            Case "X", "Y"
                If FX5Calculation.Checked Then
                    OffsetRxOctal = OffsetRxOctal + 16
                    OffsetRx = Oct(OffsetRxOctal)
                Else
                    OffsetRx = OffsetRx + 16
                End If
            Case "B", "M", "L"
                OffsetRx = OffsetRx + 16
            Case "D", "R", "ZR", "RD", "W"
                OffsetRx = OffsetRx + 1
        End Select
        Return item_List
    End Function

    ''' <summary>
    ''' Same labels and stepping as Global_NZ2FTS4_4DE_Rx_PDF; the two are separate copies, so a
    ''' change to one layout is not picked up by the other.
    ''' </summary>
    Private Function Global_NZ2FTS2_4A_Rx_PDF(DeviceType As String, StartAdress As String, DataSize As Integer, Position As Integer) As String
        Dim item_List As String = ""
        Dim item_Bit() As String = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRx)
        item_List = "DI0 address=" + item_Bit(0) + ";DI1 address=" + item_Bit(1) + ";DI2 address=" + item_Bit(2) + ";DI3 address=" + item_Bit(3) + ";System_area0 address=" + item_Bit(4) + ";System_area1 address=" + item_Bit(5) + ";System_area2 address=" + item_Bit(6) + ";System_area3 address=" + item_Bit(7) + ";System_area4 address=" + item_Bit(8) + ";"

        Select Case DeviceType
            Case "X", "Y"
                If FX5Calculation.Checked Then
                    OffsetRxOctal = OffsetRxOctal + 16
                    OffsetRx = Oct(OffsetRxOctal)
                Else
                    OffsetRx = OffsetRx + 16
                End If
            Case "B", "M", "L"
                OffsetRx = OffsetRx + 16
            Case "D", "R", "ZR", "RD", "W"
                OffsetRx = OffsetRx + 1
        End Select
        Return item_List
    End Function

    ''' <summary>
    ''' Writes one System_Area entry from the current OffsetRx and then moves a full block, so a
    ''' head station system area reserves 16 bits or one word of the Rx space.
    ''' </summary>
    Private Function Global_System_Area_HeadStation_Rx_PDF(DeviceType As String, StartAdress As String, DataSize As Integer) As String
        Dim item_List As String = ""
        Dim item_Bit() As String = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRx)
        ' Only the first address is listed, but the offset still moves a whole block below.
        item_List = "System_Area address=" + item_Bit(0) + ";"

        Select Case DeviceType
            Case "X", "Y"
                If FX5Calculation.Checked Then
                    OffsetRxOctal = OffsetRxOctal + 16
                    OffsetRx = Oct(OffsetRxOctal)
                Else
                    OffsetRx = OffsetRx + 16
                End If
            Case "B", "M", "L"
                OffsetRx = OffsetRx + 16
            Case "D", "R", "ZR", "RD", "W"
                OffsetRx = OffsetRx + 1
        End Select
        Return item_List
    End Function

    Private Function Global_System_Area_HeadStation_Ry_PDF(DeviceType As String, StartAdress As String, DataSize As Integer) As String
        Dim item_List As String = ""
        ' This is the output-side counterpart: it uses OffsetRy and OffsetRyOctal and never
        ' touches the Rx counters.
        Dim item_Bit() As String = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRy)
        item_List = "System_Area address=" + item_Bit(0) + ";"

        Select Case DeviceType
            Case "X", "Y"
                If FX5Calculation.Checked Then
                    OffsetRyOctal = OffsetRyOctal + 16
                    ' Same octal conversion as for Rx: an OffsetRyOctal of 16 gives an OffsetRy of
                    ' 20.
                    OffsetRy = Oct(OffsetRyOctal)
                Else
                    ' Non-FX5 example: an OffsetRy of 16 becomes 32, with OffsetRyOctal left as it
                    ' is.
                    OffsetRy = OffsetRy + 16
                End If
            Case "B", "M", "L"
                OffsetRy = OffsetRy + 16
            Case "D", "R", "ZR", "RD", "W"
                OffsetRy = OffsetRy + 1
        End Select
        Return item_List
    End Function

    ''' <summary>
    ''' Output module with four DO entries and five System_area entries, taken from the current
    ''' OffsetRy before it moves on.
    ''' </summary>
    Private Function Global_NZ2FTS4_4TE_Ry_PDF(DeviceType As String, StartAdress As String, DataSize As Integer, Position As Integer) As String
        Dim item_List As String = ""
        ' Nine entries, item_Bit(0) to item_Bit(8), are read, so AddressCalculationBit must return
        ' at least that many.
        Dim item_Bit() As String = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRy)
        item_List = "DO0 address=" + item_Bit(0) + ";DO1 address=" + item_Bit(1) + ";DO2 address=" + item_Bit(2) + ";DO3 address=" + item_Bit(3) + ";System_area0 address=" + item_Bit(4) + ";System_area1 address=" + item_Bit(5) + ";System_area2 address=" + item_Bit(6) + ";System_area3 address=" + item_Bit(7) + ";System_area4 address=" + item_Bit(8) + ";"

        ' For a device type outside both lists OffsetRy is left unchanged, so the following Ry
        ' module would reuse these addresses.
        Select Case DeviceType
            Case "X", "Y"
                If FX5Calculation.Checked Then
                    OffsetRyOctal = OffsetRyOctal + 16
                    OffsetRy = Oct(OffsetRyOctal)
                Else
                    OffsetRy = OffsetRy + 16
                End If
            Case "B", "M", "L"
                OffsetRy = OffsetRy + 16
            Case "D", "R", "ZR", "RD", "W"
                OffsetRy = OffsetRy + 1
        End Select
        Return item_List
    End Function

    ''' <summary>
    ''' Eight DO entries plus one System_area entry; the step below is the same as for the
    ''' sixteen-output module.
    ''' </summary>
    Private Function Global_NZ2FTS2_8TE_Ry_PDF(DeviceType As String, StartAdress As String, DataSize As Integer, Position As Integer) As String
        Dim item_List As String = ""
        Dim item_Bit() As String = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRy)
        item_List = "DO0 address=" + item_Bit(0) + ";DO1 address=" + item_Bit(1) + ";DO2 address=" + item_Bit(2) + ";DO3 address=" + item_Bit(3) + ";DO4 address=" + item_Bit(4) + ";DO5 address=" + item_Bit(5) + ";DO6 address=" + item_Bit(6) + ";DO7 address=" + item_Bit(7) + ";System_area address=" + item_Bit(8) + ";"

        Select Case DeviceType
            Case "X", "Y"
                If FX5Calculation.Checked Then
                    OffsetRyOctal = OffsetRyOctal + 16
                    OffsetRy = Oct(OffsetRyOctal)
                Else
                    OffsetRy = OffsetRy + 16
                End If
            Case "B", "M", "L"
                OffsetRy = OffsetRy + 16
            Case "D", "R", "ZR", "RD", "W"
                OffsetRy = OffsetRy + 1
        End Select
        Return item_List
    End Function

    ''' <summary>
    ''' Uses all sixteen bit entries; for a B, M or L device with OffsetRy at 32, the outputs start
    ''' at offset 32 and the next module starts at 48.
    ''' </summary>
    Private Function Global_NZ2FTS1_16TE_Ry_PDF(DeviceType As String, StartAdress As String, DataSize As Integer, Position As Integer) As String
        Dim item_List As String = ""
        Dim item_Bit() As String = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRy)
        item_List = "DO0 address=" + item_Bit(0) + ";DO1 address=" + item_Bit(1) + ";DO2 address=" + item_Bit(2) + ";DO3 address=" + item_Bit(3) + ";DO4 address=" + item_Bit(4) + ";DO5 address=" + item_Bit(5) + ";DO6 address=" + item_Bit(6) + ";DO7 address=" + item_Bit(7) + ";DO8 address=" + item_Bit(8) + ";DO9 address=" + item_Bit(9) + ";DO10 address=" + item_Bit(10) + ";DO11 address=" + item_Bit(11) + ";DO12 address=" + item_Bit(12) + ";DO13 address=" + item_Bit(13) + ";DO14 address=" + item_Bit(14) + ";DO15 address=" + item_Bit(15) + ";"

        Select Case DeviceType
            Case "X", "Y"
                If FX5Calculation.Checked Then
                    OffsetRyOctal = OffsetRyOctal + 16
                    OffsetRy = Oct(OffsetRyOctal)
                Else
                    OffsetRy = OffsetRy + 16
                End If
            Case "B", "M", "L"
                OffsetRy = OffsetRy + 16
            Case "D", "R", "ZR", "RD", "W"
                OffsetRy = OffsetRy + 1
        End Select
        Return item_List
    End Function

    ''' <summary>
    ''' The listed layout matches Global_NZ2FTS4_4TE_Ry_PDF exactly: four DO entries, then five
    ''' System_area entries.
    ''' </summary>
    Private Function Global_NZ2FTS3_4R_Ry_PDF(DeviceType As String, StartAdress As String, DataSize As Integer, Position As Integer) As String
        Dim item_List As String = ""
        Dim item_Bit() As String = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRy)
        item_List = "DO0 address=" + item_Bit(0) + ";DO1 address=" + item_Bit(1) + ";DO2 address=" + item_Bit(2) + ";DO3 address=" + item_Bit(3) + ";System_area0 address=" + item_Bit(4) + ";System_area1 address=" + item_Bit(5) + ";System_area2 address=" + item_Bit(6) + ";System_area3 address=" + item_Bit(7) + ";System_area4 address=" + item_Bit(8) + ";"

        Select Case DeviceType
            Case "X", "Y"
                If FX5Calculation.Checked Then
                    ' Example: OffsetRyOctal 112 becomes 128, and Oct(128) = "200", so OffsetRy
                    ' becomes 200.
                    OffsetRyOctal = OffsetRyOctal + 16
                    OffsetRy = Oct(OffsetRyOctal)
                Else
                    OffsetRy = OffsetRy + 16
                End If
            Case "B", "M", "L"
                OffsetRy = OffsetRy + 16
            Case "D", "R", "ZR", "RD", "W"
                OffsetRy = OffsetRy + 1
        End Select
        Return item_List
    End Function

    ''' <summary>
    ''' Second output-side system area; it draws from and advances OffsetRy like
    ''' Global_System_Area_HeadStation_Ry_PDF, so calling both reserves two consecutive blocks.
    ''' </summary>
    Private Function Global_System_Area_HeadStation_Ry_2_PDF(DeviceType As String, StartAdress As String, DataSize As Integer) As String
        Dim item_List As String = ""
        Dim item_Bit() As String = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRy)
        item_List = "System_Area address=" + item_Bit(0) + ";"

        Select Case DeviceType
            Case "X", "Y"
                If FX5Calculation.Checked Then
                    OffsetRyOctal = OffsetRyOctal + 16
                    OffsetRy = Oct(OffsetRyOctal)
                Else
                    OffsetRy = OffsetRy + 16
                End If
            Case "B", "M", "L"
                OffsetRy = OffsetRy + 16
            Case "D", "R", "ZR", "RD", "W"
                OffsetRy = OffsetRy + 1
        End Select
        Return item_List
    End Function

    ''' <summary>
    ''' Word-area variant: the address comes from AddressCalculationWord, and OffsetRWr moves by a
    ''' fixed count with no DeviceType branch and no FX5 octal handling.
    ''' </summary>
    Private Function Global_System_Area_HeadStation_RWr_PDF(DeviceType As String, StartAdress As String, DataSize As Integer) As String
        Dim item_Word() As String = AddressCalculationWord(DeviceType, StartAdress, DataSize, OffsetRWr)
        Dim item_List As String = "System_Area address=" + item_Word(0) + ";"
        ' The head station system area takes three words of RWr, though only the first address is
        ' listed.
        OffsetRWr = OffsetRWr + 3
        Return item_List
    End Function

    ''' <summary>
    ''' Lists the sixteen bits of one RWr word, so AddressCalculationBit must return at least
    ''' sixteen entries.
    ''' </summary>
    Private Function Global_Status_Word_HeadStation_RWr_PDF_CClink(DeviceType As String, StartAdress As String, DataSize As Integer) As String
        ' The status word is listed bit by bit from the word-area offset, and the offset then
        ' moves by exactly one word whatever DeviceType is.
        Dim item_Bit() As String = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRWr)
        Dim item_List As String = "Summarized_Module_Diagnosis address=" + item_Bit(0) + ";Station_pending address=" + item_Bit(1) + ";Error_bit2 address=" + item_Bit(2) + ";Systembus_error address=" + item_Bit(3) + ";Error_bit4 address=" + item_Bit(4) + ";Error_bit5 address=" + item_Bit(5) + ";IO_Configuration_Error address=" + item_Bit(6) + ";Error_bit7 address=" + item_Bit(7) + ";Error_bit8 address=" + item_Bit(8) + ";Error_bit9 address=" + item_Bit(9) + ";Force_Mode_Active address=" + item_Bit(10) + ";Error_bit11 address=" + item_Bit(11) + ";Error_bit12 address=" + item_Bit(12) + ";Voltage_Uout_Error address=" + item_Bit(13) + ";Voltage_UIn_Error address=" + item_Bit(14) + ";Error_bit15 address=" + item_Bit(15) + ";"
        ' Example: if this follows Global_System_Area_HeadStation_RWr_PDF started at offset 0, the
        ' status word is read at offset 3 and the next module starts at 4.
        OffsetRWr = OffsetRWr + 1
        Return item_List
    End Function

    ''' <summary>
    ''' Each status word variant consumes one RWr word, so calling both would shift every later RWr
    ''' module by one word.
    ''' </summary>
    Private Function Global_Status_Word_HeadStation_RWr_PDF_TSN(DeviceType As String, StartAdress As String, DataSize As Integer) As String
        Dim item_Bit() As String = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRWr)
        ' Same bit layout as the CC-Link variant, apart from bits 4 and 5.
        Dim item_List As String = "Summarized_Module_Diagnosis address=" + item_Bit(0) + ";Station_pending address=" + item_Bit(1) + ";Error_bit2 address=" + item_Bit(2) + ";Systembus_error address=" + item_Bit(3) + ";Communication_Speed_Setting_Status address=" + item_Bit(4) + ";CCLinkIETSN_Class_Setting_Status address=" + item_Bit(5) + ";IO_Configuration_Error address=" + item_Bit(6) + ";Error_bit7 address=" + item_Bit(7) + ";Error_bit8 address=" + item_Bit(8) + ";Error_bit9 address=" + item_Bit(9) + ";Force_Mode_Active address=" + item_Bit(10) + ";Error_bit11 address=" + item_Bit(11) + ";Error_bit12 address=" + item_Bit(12) + ";Voltage_Uout_Error address=" + item_Bit(13) + ";Voltage_UIn_Error address=" + item_Bit(14) + ";Error_bit15 address=" + item_Bit(15) + ";"
        OffsetRWr = OffsetRWr + 1
        Return item_List
    End Function

    ''' <summary>
    ''' Analog input list: each channel's address is a consecutive entry of AddressCalculationWord,
    ''' starting at the current OffsetRWr.
    ''' </summary>
    Private Function Global_NZ2FTS_60AD4_RWr_PDF(DeviceType As String, StartAdress As String, DataSize As Integer, Position As Integer) As String
        Dim item_Word() As String = AddressCalculationWord(DeviceType, StartAdress, DataSize, OffsetRWr)
        ' AddressCalculationWord must return at least four entries for these four channels.
        Dim item_List As String = "AI0 address=" + item_Word(0) + ";AI1 address=" + item_Word(1) + ";AI2 address=" + item_Word(2) + ";AI3 address=" + item_Word(3) + ";"
        ' Four analog channels at one word each, so the offset moves by four.
        OffsetRWr = OffsetRWr + 4
        Return item_List
    End Function

    ''' <summary>
    ''' Four words, one per listed entry; example: an OffsetRWr of 4 lists words from offset 4 and
    ''' leaves the offset at 8.
    ''' </summary>
    Private Function Global_NZ2FTS_60RD4_RWr_PDF(DeviceType As String, StartAdress As String, DataSize As Integer, Position As Integer) As String
        Dim item_Word() As String = AddressCalculationWord(DeviceType, StartAdress, DataSize, OffsetRWr)
        Dim item_List As String = "RTD0 address=" + item_Word(0) + ";RTD1 address=" + item_Word(1) + ";RTD2 address=" + item_Word(2) + ";RTD3 address=" + item_Word(3) + ";"
        OffsetRWr = OffsetRWr + 4
        Return item_List
    End Function

    ''' <summary>
    ''' Variant with thermocouple labels of the same four-entry, four-word layout.
    ''' </summary>
    Private Function Global_NZ2FTS_60TD4_RWr_PDF(DeviceType As String, StartAdress As String, DataSize As Integer, Position As Integer) As String
        Dim item_Word() As String = AddressCalculationWord(DeviceType, StartAdress, DataSize, OffsetRWr)
        Dim item_List As String = "TC0_CH0 address=" + item_Word(0) + ";" +
            "TC1_CH1 address=" + item_Word(1) + ";" +
            "TC2_CH2 address=" + item_Word(2) + ";" +
            "TC3_CH3 address=" + item_Word(3) + ";"
        OffsetRWr = OffsetRWr + 4
        Return item_List
    End Function

    ''' <summary>
    ''' Builds a word list and a bit list from two different offsets, so the order of the two offset
    ''' steps decides where each part lands.
    ''' </summary>
    Private Function Global_NZ2FTS_D62P2_RWr_PDF(DeviceType As String, StartAdress As String, DataSize As Integer, Position As Integer) As String
        Dim item_Word() As String = AddressCalculationWord(DeviceType, StartAdress, DataSize, OffsetRWr)
        ' Counter 1's value is taken from item_Word(2), two words after counter 0; item_Word(1) is
        ' not listed.
        Dim item_List As String = "I_Counter0_I_CounterValue address=" + item_Word(0) + ";" +
            "I_Counter1_I_CounterValue address=" + item_Word(2) + ";"
        ' Moves past the four value words before the status bits are computed, so the bit
        ' addresses start at the fifth word of this module.
        OffsetRWr = OffsetRWr + 4
        ' The bit list reads item_Bit(0) to item_Bit(31), so AddressCalculationBit must return at
        ' least 32 entries here.
        Dim item_Bit() As String = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRWr)
        ' Bits 0 to 15 are labelled for counter 0 and bits 16 to 31 for counter 1, with the same
        ' order of labels.
        item_List = item_List + "I_Counter0_Status_System_Area1 address=" + item_Bit(0) + ";" +
            "I_Counter0_Status_Comparison_Bit_Released address=" + item_Bit(1) + ";" +
            "I_Counter0_Status_SW_Gate_Active address=" + item_Bit(2) + ";" +
            "I_Counter0_Status_System_area2 address=" + item_Bit(3) + ";" +
            "I_Counter0_Status_System_area3 address=" + item_Bit(4) + ";" +
            "I_Counter0_Status_Internal_Gate_Active address=" + item_Bit(5) + ";" +
            "I_Counter0_Status_Comparison_bit_active address=" + item_Bit(6) + ";" +
            "I_Counter0_Status_I_Counter_direction_down address=" + item_Bit(7) + ";" +
            "I_Counter0_Status_I_Counter_direction_up address=" + item_Bit(8) + ";" +
            "I_Counter0_Status_Comparison_condition_met address=" + item_Bit(9) + ";" +
            "I_Counter0_Status_End_value_reached address=" + item_Bit(10) + ";" +
            "I_Counter0_Status_Overflow_performed address=" + item_Bit(11) + ";" +
            "I_Counter0_Status_Underflow_performed address=" + item_Bit(12) + ";" +
            "I_Counter0_Status_Zero_crossing_performed address=" + item_Bit(13) + ";" +
            "I_Counter0_Status_System_area4 address=" + item_Bit(14) + ";" +
            "I_Counter0_Status_System_area5 address=" + item_Bit(15) + ";" +
            "I_Counter1_Status_System_Area1 address=" + item_Bit(16) + ";" +
            "I_Counter1_Status_Comparison_Bit_Released address=" + item_Bit(17) + ";" +
            "I_Counter1_Status_SW_Gate_Active address=" + item_Bit(18) + ";" +
            "I_Counter1_Status_System_area2 address=" + item_Bit(19) + ";" +
            "I_Counter1_Status_System_area3 address=" + item_Bit(20) + ";" +
            "I_Counter1_Status_Internal_Gate_Active address=" + item_Bit(21) + ";" +
            "I_Counter1_Status_Comparison_bit_active address=" + item_Bit(22) + ";" +
            "I_Counter1_Status_I_Counter_direction_down address=" + item_Bit(23) + ";" +
            "I_Counter1_Status_I_Counter_direction_up address=" + item_Bit(24) + ";" +
            "I_Counter1_Status_Comparison_condition_met address=" + item_Bit(25) + ";" +
            "I_Counter1_Status_End_value_reached address=" + item_Bit(26) + ";" +
            "I_Counter1_Status_Overflow_performed address=" + item_Bit(27) + ";" +
            "I_Counter1_Status_Underflow_performed address=" + item_Bit(28) + ";" +
            "I_Counter1_Status_Zero_crossing_performed address=" + item_Bit(29) + ";" +
            "I_Counter1_Status_System_area4 address=" + item_Bit(30) + ";" +
            "I_Counter1_Status_System_area5 address=" + item_Bit(31) + ";"
        ' Example: starting at OffsetRWr 10, the values use offsets from 10, the status bits start
        ' at 14, and the next module starts at 18, eight words in all.
        OffsetRWr = OffsetRWr + 4
        Return item_List
    End Function

    ''' <summary>
    ''' Encoder value and time stamp come from item_Word(0) and item_Word(2); item_Word(1) and
    ''' item_Word(3) are not listed, yet all four words are reserved.
    ''' </summary>
    Private Function Global_NZ2FTS_D66D1_RWr_PDF(DeviceType As String, StartAdress As String, DataSize As Integer, Position As Integer) As String
        Dim item_Word() As String = AddressCalculationWord(DeviceType, StartAdress, DataSize, OffsetRWr)
        Dim item_List As String = "Encoder_Value address=" + item_Word(0) + ";" +
            "Time_Stamp address=" + item_Word(2) + ";"
        OffsetRWr = OffsetRWr + 4
        Return item_List
    End Function

    ''' <summary>
    ''' Mixes one status word listed as bits with received data listed as a word, for eight RWr
    ''' words in all.
    ''' </summary>
    Private Function Global_NZ2FT_C24_RWr_PDF(DeviceType As String, StartAdress As String, DataSize As Integer, Position As Integer) As String
        Dim item_Bit() As String = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRWr)
        ' Only bit positions 0 to 3, 5, 7, 8, 12, 14 and 15 are labelled; the others appear in no
        ' entry, but at least sixteen entries are still needed.
        Dim item_List As String = "Status_Diag_DataInReceiveBuffer address=" + item_Bit(0) + ";" +
            "Status_diag_ReceiveBufferNearlyFull address=" + item_Bit(1) + ";" +
            "Status_diag_SystemArea address=" + item_Bit(2) + ";" +
            "Status_diag_RX_CNT address=" + item_Bit(3) + ";" +
            "Status_diag_TX_CNT_ACK address=" + item_Bit(5) + ";" +
            "Status_diag_STAT address=" + item_Bit(7) + ";" +
            "Length_Diag_Data_LengthOfData address=" + item_Bit(8) + ";" +
            "Length_Diag_Data_SystemArea address=" + item_Bit(12) + ";" +
            "Length_Diag_Data_FrameError address=" + item_Bit(14) + ";" +
            "Length_Diag_Data_RX_BufferOverflow address=" + item_Bit(15) + ";"
        ' The received data starts one word after the status word, so this step must come before
        ' the word addresses are computed.
        OffsetRWr = OffsetRWr + 1
        Dim item_Word() As String = AddressCalculationWord(DeviceType, StartAdress, DataSize, OffsetRWr)
        item_List = item_List + "Received_Data address=" + item_Word(0) + ";"
        ' Example: starting at OffsetRWr 0, the status bits come from word 0, Received_Data from
        ' word 1, and the next module starts at 8.
        OffsetRWr = OffsetRWr + 7
        Return item_List
    End Function

    ''' <summary>
    ''' RWw counterpart of the head station system area; it reserves four words here, where the RWr
    ''' version reserves three.
    ''' </summary>
    Private Function Global_System_Area_HeadStation_RWw_PDF(DeviceType As String, StartAdress As String, DataSize As Integer) As String
        Dim item_Word() As String = AddressCalculationWord(DeviceType, StartAdress, DataSize, OffsetRWw)
        Dim item_List As String = "System_Area address=" + item_Word(0) + ";"
        OffsetRWw = OffsetRWw + 4
        Return item_List
    End Function

    ''' <summary>
    ''' Four analog outputs, one word each, taken from OffsetRWw; the RWr offset is not touched.
    ''' </summary>
    Private Function Global_NZ2FTS_60DA4_RWw_PDF(DeviceType As String, StartAdress As String, DataSize As Integer, Position As Integer) As String
        Dim item_Word() As String = AddressCalculationWord(DeviceType, StartAdress, DataSize, OffsetRWw)
        Dim item_List As String = "AO0 address=" + item_Word(0) + ";" +
            "AO1 address=" + item_Word(1) + ";" +
            "AO2 address=" + item_Word(2) + ";" +
            "AO3 address=" + item_Word(3) + ";"
        OffsetRWw = OffsetRWw + 4
        Return item_List
    End Function

    ''' <summary>
    ''' Same two-part layout as the RWr counter list: values first, then control bits from the
    ''' offset four words further on.
    ''' </summary>
    Private Function Global_NZ2FTS_D62P2_RWw_PDF(DeviceType As String, StartAdress As String, DataSize As Integer, Position As Integer) As String
        Dim item_Word() As String = AddressCalculationWord(DeviceType, StartAdress, DataSize, OffsetRWw)
        ' Counter 1's comparison value comes from item_Word(2); item_Word(1) and item_Word(3) are
        ' not listed.
        Dim item_List As String = "O_Counter0_Comparison_Value address=" + item_Word(0) + ";" +
            "O_Counter1_Comparison_Value address=" + item_Word(2) + ";"
        OffsetRWw = OffsetRWw + 4
        ' Control bits start four words after this module's first word and are read up to
        ' item_Bit(27), so at least 28 entries are needed.
        Dim item_Bit() As String = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRWw)
        ' Counter 0 leaves positions 4, 8 and 12 to 15 unlabelled, and counter 1 leaves the
        ' matching positions 20, 24 and 28 to 31 unlabelled.
        item_List = item_List + "O_Counter0_Controlword_System_area1 address=" + item_Bit(0) + ";" +
            "O_Counter0_Controlword_Release_comparison_bit address=" + item_Bit(1) + ";" +
            "O_Counter0_Controlword_Set_SW_gate address=" + item_Bit(2) + ";" +
            "O_Counter0_Controlword_System_area2 address=" + item_Bit(3) + ";" +
            "O_Counter0_Controlword_Load_set_value address=" + item_Bit(5) + ";" +
            "O_Counter0_Controlword_Reset_status_bits address=" + item_Bit(6) + ";" +
            "O_Counter0_Controlword_System_area3 address=" + item_Bit(7) + ";" +
            "O_Counter0_Controlword_Deactivate_comparison_bit address=" + item_Bit(9) + ";" +
            "O_Counter0_Controlword_Reset_SW_gate address=" + item_Bit(10) + ";" +
            "O_Counter0_Controlword_System_area4 address=" + item_Bit(11) + ";" +
            "O_Counter1_Controlword_System_area1 address=" + item_Bit(16) + ";" +
            "O_Counter1_Controlword_Release_comparison_bit address=" + item_Bit(17) + ";" +
            "O_Counter1_Controlword_Set_SW_gate address=" + item_Bit(18) + ";" +
            "O_Counter1_Controlword_System_area2 address=" + item_Bit(19) + ";" +
            "O_Counter1_Controlword_Load_set_value address=" + item_Bit(21) + ";" +
            "O_Counter1_Controlword_Reset_status_bits address=" + item_Bit(22) + ";" +
            "O_Counter1_Controlword_System_area3 address=" + item_Bit(23) + ";" +
            "O_Counter1_Controlword_Deactivate_comparison_bit address=" + item_Bit(25) + ";" +
            "O_Counter1_Controlword_Reset_SW_gate address=" + item_Bit(26) + ";" +
            "O_Counter1_Controlword_System_area4 address=" + item_Bit(27) + ";"
        ' Eight RWw words in all for this module, the same total as its RWr side.
        OffsetRWw = OffsetRWw + 4
        Return item_List
    End Function

    ''' <summary>
    ''' Output-side counterpart of the C24 list: one control word shown as bits, then a transmission
    ''' data word, eight RWw words in total.
    ''' </summary>
    Private Function Global_NZ2FT_C24_RWw_PDF(DeviceType As String, StartAdress As String, DataSize As Integer, Position As Integer) As String
        Dim item_Bit() As String = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRWw)
        ' Labelled bit positions are 0 to 3, 5, 7, 8 and 12; the rest of the word has no entry.
        Dim item_List As String = "Status_Diag_RXBUF_FLUSH address=" + item_Bit(0) + ";" +
            "Status_Diag_TXBUF_FLUSH address=" + item_Bit(1) + ";" +
            "Status_Diag_TX_HWBUFFER address=" + item_Bit(2) + ";" +
            "Status_Diag_TX_CNT address=" + item_Bit(3) + ";" +
            "Status_Diag_RX_CNT_ACK address=" + item_Bit(5) + ";" +
            "Status_Diag_STATRES address=" + item_Bit(7) + ";" +
            "Length_TX_Byte_CNT address=" + item_Bit(8) + ";" +
            "Length_SystemArea address=" + item_Bit(12) + ";"
        ' Transmission_Data is taken one word after the control word, so this step must run before
        ' AddressCalculationWord.
        OffsetRWw = OffsetRWw + 1
        Dim item_Word() As String = AddressCalculationWord(DeviceType, StartAdress, DataSize, OffsetRWw)
        item_List = item_List + "Transmission_Data address=" + item_Word(0) + ";"
        ' Skips the remaining seven words; example: from OffsetRWw 4, the control bits use word 4,
        ' the data uses word 5, and the next module starts at 12.
        OffsetRWw = OffsetRWw + 7
        Return item_List
    End Function

#End Region

End Class
