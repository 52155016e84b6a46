' Builds XML member fragments for the CC-Link remote input (Rx) and output (Ry) areas, one
' fragment per head-station status word, system area or NZ2FTS module position, with each
' sub-member carrying a computed device address. Every builder asks AddressCalculationBit for
' per-bit addresses at the current running offset, fills a fixed struct template with them, and
' then advances that offset so the next builder call lands on the following block. Rx builders
' share OffsetRx and OffsetRxOctal, while Ry builders share OffsetRy and OffsetRyOctal, so the
' order in which callers invoke them fixes the address layout. Nothing here resets those counters.
' Option Compare Text makes the DeviceType Select Case matching case-insensitive.
Option Compare Text
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports Microsoft
Partial Public Class RefreshDataExport
    Inherits System.Windows.Forms.Form

#Region "1. CC-LINK부분 1.Ax구간"

#Region "1.A. System manual"

    ''' <summary>
    ''' Emits the 16-entry head-station status word for the Rx side. Bits 0 and 1 get notify names
    ''' and bits 2 to 15 are generic Error_bitN entries. The address array returned for this call
    ''' must therefore hold at least 16 items, or indexing throws IndexOutOfRangeException.
    ''' </summary>
    Private Function Global_StatusWord_HeadStation_Rx(ByVal DeviceType As String, ByVal StartAdress As String, ByVal DataSize As Integer) As String
        Dim result As String = ""
        Dim OffsetAdressBit() As String

        ' The addresses are computed from OffsetRx as it stands before this call. The advance
        ' happens only after the XML is built, so this block starts exactly where the previous Rx
        ' builder left off.
        OffsetAdressBit = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRx)
        ' Each address is concatenated as-is into a multi-line string literal. The literal's line
        ' breaks and leading spaces become part of the returned text.
        result = "<member name=""StatusWord_HeadStation_Rx"">
                    <struct>
                      <member name=""Diagnostic_Alarm_Event_Notify"" address=""" & OffsetAdressBit(0) & """ />
                      <member name=""Process_Alarm_Event_Notify"" address=""" & OffsetAdressBit(1) & """ />
                      <member name=""Error_bit2"" address=""" & OffsetAdressBit(2) & """ />
                      <member name=""Error_bit3"" address=""" & OffsetAdressBit(3) & """ />
                      <member name=""Error_bit4"" address=""" & OffsetAdressBit(4) & """ />
                      <member name=""Error_bit5"" address=""" & OffsetAdressBit(5) & """ />
                      <member name=""Error_bit6"" address=""" & OffsetAdressBit(6) & """ />
                      <member name=""Error_bit7"" address=""" & OffsetAdressBit(7) & """ />
                      <member name=""Error_bit8"" address=""" & OffsetAdressBit(8) & """ />
                      <member name=""Error_bit9"" address=""" & OffsetAdressBit(9) & """ />
                      <member name=""Error_bit10"" address=""" & OffsetAdressBit(10) & """ />
                      <member name=""Error_bit11"" address=""" & OffsetAdressBit(11) & """ />
                      <member name=""Error_bit12"" address=""" & OffsetAdressBit(12) & """ />
                      <member name=""Error_bit13"" address=""" & OffsetAdressBit(13) & """ />
                      <member name=""Error_bit14"" address=""" & OffsetAdressBit(14) & """ />
                      <member name=""Error_bit15"" address=""" & OffsetAdressBit(15) & """ />
                    </struct>
                  </member>"
        ' Advances the shared Rx offset by one block: bit devices move 16 positions and word
        ' devices move 1. For example, with D and OffsetRx at 5, the next Rx block starts at 6. A
        ' DeviceType outside every listed case leaves the offset unchanged, so the next call would
        ' compute the same addresses again. Under Option Compare Text a lowercase "d" also matches
        ' D.
        Select Case DeviceType
            Case "X", "Y"
                ' With the FX5 option checked, X/Y positions are counted in OffsetRxOctal as a
                ' plain integer and then rendered into OffsetRx as octal digits by Oct. For
                ' example, OffsetRxOctal 16 becomes 32 and OffsetRx receives "40". When the option
                ' is unchecked, OffsetRx itself is stepped by 16.
                If FX5Calculation.Checked Then
                    OffsetRxOctal += 16
                    OffsetRx = Oct(OffsetRxOctal)
                Else
                    OffsetRx += 16
                End If
            ' B, M and L advance 16 like unchecked X/Y, and the FX5 option has no effect on them.
            Case "B", "M", "L"
                OffsetRx += 16
            ' Word-addressed devices advance by a single unit per block, whatever number of bit
            ' entries the struct names.
            Case "D", "R", "ZR", "RD", "W"
                OffsetRx += 1
        End Select

        ' The offset advance has already happened by the time the fragment is returned, so calling
        ' this and discarding the result still consumes a block.
        Return result
    End Function

#End Region

#Region "1.B. NC2FTS"
    ''' <summary>
    ''' Builds the Rx block for an NZ2FTS4_4DE module. Position only affects the member name and
    ''' never the address: for example, Position 2 yields NZ2FTS4_4DE_Pos2_Data.
    ''' </summary>
    Private Function Global_NZ2FTS4_4DE_Rx(ByVal DeviceType As String, ByVal StartAdress As String, ByVal DataSize As Integer, ByVal Position As Integer) As String
        Dim result As String = ""
        Dim OffsetAdressBit() As String

        OffsetAdressBit = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRx)
        ' Only entries 0 to 8 of the address array are used, four DI bits followed by five
        ' System_area bits. The offset below still advances by 16 or 1 like every other builder,
        ' so positions 9 to 15 of the block get no member.
        result = "<member name=""NZ2FTS4_4DE_Pos" & Position & "_Data"">
                    <struct>
                      <member name=""DI0"" address=""" & OffsetAdressBit(0) & """ />
                      <member name=""DI1"" address=""" & OffsetAdressBit(1) & """ />
                      <member name=""DI2"" address=""" & OffsetAdressBit(2) & """ />
                      <member name=""DI3"" address=""" & OffsetAdressBit(3) & """ />
                      <member name=""System_area0"" address=""" & OffsetAdressBit(4) & """ />
                      <member name=""System_area1"" address=""" & OffsetAdressBit(5) & """ />
                      <member name=""System_area2"" address=""" & OffsetAdressBit(6) & """ />
                      <member name=""System_area3"" address=""" & OffsetAdressBit(7) & """ />
                      <member name=""System_area4"" address=""" & OffsetAdressBit(8) & """ />
                    </struct>
                  </member>"
        ' Same advance rules as the status word builder. Keeping these identical across builders
        ' is what lets any mix of modules be laid out back to back on OffsetRx.
        Select Case DeviceType
            Case "X", "Y"
                If FX5Calculation.Checked Then
                    OffsetRxOctal += 16
                    OffsetRx = Oct(OffsetRxOctal)
                Else
                    OffsetRx += 16
                End If
            Case "B", "M", "L"
                OffsetRx += 16
            Case "D", "R", "ZR", "RD", "W"
                OffsetRx += 1
        End Select

        Return result
    End Function
    ''' <summary>
    ''' Variant with eight DI bits and a single System_area at index 8. Like the other NZ2FTS
    ''' builders, it needs at least nine address entries.
    ''' </summary>
    Private Function Global_NZ2FTS3_8DE_Rx(ByVal DeviceType As String, ByVal StartAdress As String, ByVal DataSize As Integer, ByVal Position As Integer) As String
        Dim result As String = ""
        Dim OffsetAdressBit() As String

        OffsetAdressBit = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRx)
        result = "<member name=""NZ2FTS3_8DE_Pos" & Position & "_Data"">
                    <struct>
                      <member name=""DI0"" address=""" & OffsetAdressBit(0) & """ />
                      <member name=""DI1"" address=""" & OffsetAdressBit(1) & """ />
                      <member name=""DI2"" address=""" & OffsetAdressBit(2) & """ />
                      <member name=""DI3"" address=""" & OffsetAdressBit(3) & """ />
                      <member name=""DI4"" address=""" & OffsetAdressBit(4) & """ />
                      <member name=""DI5"" address=""" & OffsetAdressBit(5) & """ />
                      <member name=""DI6"" address=""" & OffsetAdressBit(6) & """ />
                      <member name=""DI7"" address=""" & OffsetAdressBit(7) & """ />
                      <member name=""System_area"" address=""" & OffsetAdressBit(8) & """ />
                    </struct>
                  </member>"
        ' Steps OffsetRx exactly as the four-input builders do, even though this struct names one
        ' bit fewer as System_area.
        Select Case DeviceType
            Case "X", "Y"
                If FX5Calculation.Checked Then
                    OffsetRxOctal += 16
                    OffsetRx = Oct(OffsetRxOctal)
                Else
                    OffsetRx += 16
                End If
            Case "B", "M", "L"
                OffsetRx += 16
            Case "D", "R", "ZR", "RD", "W"
                OffsetRx += 1
        End Select

        Return result
    End Function
    ''' <summary>
    ''' The 16-input variant fills all 16 bit positions with DI0 to DI15, leaving no System_area
    ''' entry in this block.
    ''' </summary>
    Private Function Global_NZ2FTS1_16DE_Rx(ByVal DeviceType As String, ByVal StartAdress As String, ByVal DataSize As Integer, ByVal Position As Integer) As String
        Dim result As String = ""
        Dim OffsetAdressBit() As String

        OffsetAdressBit = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRx)
        result = "<member name=""NZ2FTS1_16DE_Pos" & Position & "_Data"">
                    <struct>
                      <member name=""DI0"" address=""" & OffsetAdressBit(0) & """ />
                      <member name=""DI1"" address=""" & OffsetAdressBit(1) & """ />
                      <member name=""DI2"" address=""" & OffsetAdressBit(2) & """ />
                      <member name=""DI3"" address=""" & OffsetAdressBit(3) & """ />
                      <member name=""DI4"" address=""" & OffsetAdressBit(4) & """ />
                      <member name=""DI5"" address=""" & OffsetAdressBit(5) & """ />
                      <member name=""DI6"" address=""" & OffsetAdressBit(6) & """ />
                      <member name=""DI7"" address=""" & OffsetAdressBit(7) & """ />
                      <member name=""DI8"" address=""" & OffsetAdressBit(8) & """ />
                      <member name=""DI9"" address=""" & OffsetAdressBit(9) & """ />
                      <member name=""DI10"" address=""" & OffsetAdressBit(10) & """ />
                      <member name=""DI11"" address=""" & OffsetAdressBit(11) & """ />
                      <member name=""DI12"" address=""" & OffsetAdressBit(12) & """ />
                      <member name=""DI13"" address=""" & OffsetAdressBit(13) & """ />
                      <member name=""DI14"" address=""" & OffsetAdressBit(14) & """ />
                      <member name=""DI15"" address=""" & OffsetAdressBit(15) & """ />
                    </struct>
                  </member>"
        ' Advancing after all 16 inputs means a following module's DI0 lands on the first position
        ' of the next block.
        Select Case DeviceType
            Case "X", "Y"
                If FX5Calculation.Checked Then
                    OffsetRxOctal += 16
                    OffsetRx = Oct(OffsetRxOctal)
                Else
                    OffsetRx += 16
                End If
            Case "B", "M", "L"
                OffsetRx += 16
            Case "D", "R", "ZR", "RD", "W"
                OffsetRx += 1
        End Select

        Return result
    End Function
    ''' <summary>
    ''' Same layout as the NZ2FTS4_4DE builder, four DI bits and five System_area bits, differing
    ''' only in the member name prefix.
    ''' </summary>
    Private Function Global_NZ2FTS2_4A_Rx(ByVal DeviceType As String, ByVal StartAdress As String, ByVal DataSize As Integer, ByVal Position As Integer) As String
        Dim result As String = ""
        Dim OffsetAdressBit() As String

        OffsetAdressBit = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRx)
        result = "<member name=""NZ2FTS2_4A_Pos" & Position & "_Data"">
                    <struct>
                      <member name=""DI0"" address=""" & OffsetAdressBit(0) & """ />
                      <member name=""DI1"" address=""" & OffsetAdressBit(1) & """ />
                      <member name=""DI2"" address=""" & OffsetAdressBit(2) & """ />
                      <member name=""DI3"" address=""" & OffsetAdressBit(3) & """ />
                      <member name=""System_area0"" address=""" & OffsetAdressBit(4) & """ />
                      <member name=""System_area1"" address=""" & OffsetAdressBit(5) & """ />
                      <member name=""System_area2"" address=""" & OffsetAdressBit(6) & """ />
                      <member name=""System_area3"" address=""" & OffsetAdressBit(7) & """ />
                      <member name=""System_area4"" address=""" & OffsetAdressBit(8) & """ />
                    </struct>
                  </member>"
        ' Identical advance logic, so swapping this module for the 4DE one at a position leaves
        ' every later address unchanged.
        Select Case DeviceType
            Case "X", "Y"
                If FX5Calculation.Checked Then
                    OffsetRxOctal += 16
                    OffsetRx = Oct(OffsetRxOctal)
                Else
                    OffsetRx += 16
                End If
            Case "B", "M", "L"
                OffsetRx += 16
            Case "D", "R", "ZR", "RD", "W"
                OffsetRx += 1
        End Select

        Return result
    End Function

#End Region

#Region "1.B. System Area"
    ''' <summary>
    ''' Reserves one Rx block for the head station's system area but names only its first address.
    ''' The offset still advances by the full block, so the remaining positions are skipped.
    ''' </summary>
    Private Function Global_System_Area_HeadStation_Rx(ByVal DeviceType As String, ByVal StartAdress As String, ByVal DataSize As Integer) As String
        Dim result As String = ""
        Dim OffsetAdressBit() As String

        OffsetAdressBit = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRx)
        result = "<member name=""System_Area_HeadStation_Rx"">
                    <struct>
                      <member name=""System_Area"" address=""" & OffsetAdressBit(0) & """ />
                    </struct>
                  </member>"
        ' This advance is needed even though a single member is emitted. Without it, the next Rx
        ' builder would start inside this reserved area.
        Select Case DeviceType
            Case "X", "Y"
                If FX5Calculation.Checked Then
                    OffsetRxOctal += 16
                    OffsetRx = Oct(OffsetRxOctal)
                Else
                    OffsetRx += 16
                End If
            Case "B", "M", "L"
                OffsetRx += 16
            Case "D", "R", "ZR", "RD", "W"
                OffsetRx += 1
        End Select

        Return result
    End Function

#End Region
#End Region 'CC-LINK부분 1.Ax구간


#Region "2. CC-LINK부분 2.Ay구간"

#Region "2.A. System manual"
    ''' <summary>
    ''' Mirrors the Rx system area builder, except that it reads and advances OffsetRy and
    ''' OffsetRyOctal. This way the Rx and Ry layouts progress independently of each other.
    ''' </summary>
    Private Function Global_System_Area_HeadStation_Ry(ByVal DeviceType As String, ByVal StartAdress As String, ByVal DataSize As Integer) As String
        Dim result As String = ""
        Dim OffsetAdressBit() As String

        ' Reading OffsetRy here and stepping OffsetRy below must stay paired. Using an Rx counter
        ' on either side would shift one area's addresses by the other's progress.
        OffsetAdressBit = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRy)
        result = "<member name=""System_Area_HeadStation_Ry"">
                    <struct>
                      <member name=""System_Area"" address=""" & OffsetAdressBit(0) & """ />
                    </struct>
                  </member>"
        Select Case DeviceType
            Case "X", "Y"
                ' FX5 octal handling mirrors the Rx side: OffsetRyOctal holds the count and
                ' OffsetRy receives its octal text. For example, 0 steps to 16 and OffsetRy
                ' receives "20".
                If FX5Calculation.Checked Then
                    OffsetRyOctal += 16
                    OffsetRy = Oct(OffsetRyOctal)
                Else
                    OffsetRy += 16
                End If
            Case "B", "M", "L"
                OffsetRy += 16
            Case "D", "R", "ZR", "RD", "W"
                OffsetRy += 1
        End Select

        Return result
    End Function
#End Region

#Region "2.B. NC2FTS"

    ''' <summary>
    ''' Ry block for an NZ2FTS4_4TE module, four DO bits followed by five System_area bits,
    ''' addressed from OffsetRy. Position only changes the member name.
    ''' </summary>
    Private Function Global_NZ2FTS4_4TE_Ry(ByVal DeviceType As String, ByVal StartAdress As String, ByVal DataSize As Integer, ByVal Position As Integer) As String
        Dim result As String = ""
        Dim OffsetAdressBit() As String

        OffsetAdressBit = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRy)
        result = "<member name=""NZ2FTS4_4TE_Pos" & Position & "_Data"">
                    <struct>
                      <member name=""DO0"" address=""" & OffsetAdressBit(0) & """ />
                      <member name=""DO1"" address=""" & OffsetAdressBit(1) & """ />
                      <member name=""DO2"" address=""" & OffsetAdressBit(2) & """ />
                      <member name=""DO3"" address=""" & OffsetAdressBit(3) & """ />
                      <member name=""System_area0"" address=""" & OffsetAdressBit(4) & """ />
                      <member name=""System_area1"" address=""" & OffsetAdressBit(5) & """ />
                      <member name=""System_area2"" address=""" & OffsetAdressBit(6) & """ />
                      <member name=""System_area3"" address=""" & OffsetAdressBit(7) & """ />
                      <member name=""System_area4"" address=""" & OffsetAdressBit(8) & """ />
                    </struct>
                  </member>"
        ' Advances OffsetRy by 16 for bit devices or 1 for word devices. Any other DeviceType
        ' leaves OffsetRy in place.
        Select Case DeviceType
            Case "X", "Y"
                If FX5Calculation.Checked Then
                    OffsetRyOctal += 16
                    OffsetRy = Oct(OffsetRyOctal)
                Else
                    OffsetRy += 16
                End If
            Case "B", "M", "L"
                OffsetRy += 16
            Case "D", "R", "ZR", "RD", "W"
                OffsetRy += 1
        End Select

        Return result
    End Function
    ''' <summary>
    ''' Eight-output variant with one System_area at index 8, the output counterpart of the
    ''' NZ2FTS3_8DE input builder.
    ''' </summary>
    Private Function Global_NZ2FTS2_8TE_Ry(ByVal DeviceType As String, ByVal StartAdress As String, ByVal DataSize As Integer, ByVal Position As Integer) As String
        Dim result As String = ""
        Dim OffsetAdressBit() As String

        OffsetAdressBit = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRy)
        result = "<member name=""NZ2FTS2_8TE_Pos" & Position & "_Data"">
                    <struct>
                      <member name=""DO0"" address=""" & OffsetAdressBit(0) & """ />
                      <member name=""DO1"" address=""" & OffsetAdressBit(1) & """ />
                      <member name=""DO2"" address=""" & OffsetAdressBit(2) & """ />
                      <member name=""DO3"" address=""" & OffsetAdressBit(3) & """ />
                      <member name=""DO4"" address=""" & OffsetAdressBit(4) & """ />
                      <member name=""DO5"" address=""" & OffsetAdressBit(5) & """ />
                      <member name=""DO6"" address=""" & OffsetAdressBit(6) & """ />
                      <member name=""DO7"" address=""" & OffsetAdressBit(7) & """ />
                      <member name=""System_area"" address=""" & OffsetAdressBit(8) & """ />
                    </struct>
                  </member>"
        ' Keeps the same block size as the four-output builders, so later Ry addresses do not
        ' depend on which module variant sits at this position.
        Select Case DeviceType
            Case "X", "Y"
                If FX5Calculation.Checked Then
                    OffsetRyOctal += 16
                    OffsetRy = Oct(OffsetRyOctal)
                Else
                    OffsetRy += 16
                End If
            Case "B", "M", "L"
                OffsetRy += 16
            Case "D", "R", "ZR", "RD", "W"
                OffsetRy += 1
        End Select

        Return result
    End Function
    ''' <summary>
    ''' Sixteen-output variant filling all 16 bit positions with DO0 to DO15. The address array must
    ''' hold at least 16 entries.
    ''' </summary>
    Private Function Global_NZ2FTS1_16TE_Ry(ByVal DeviceType As String, ByVal StartAdress As String, ByVal DataSize As Integer, ByVal Position As Integer) As String
        Dim result As String = ""
        Dim OffsetAdressBit() As String

        OffsetAdressBit = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRy)
        result = "<member name=""NZ2FTS1_16TE_Pos" & Position & "_Data"">
                    <struct>
                      <member name=""DO0"" address=""" & OffsetAdressBit(0) & """ />
                      <member name=""DO1"" address=""" & OffsetAdressBit(1) & """ />
                      <member name=""DO2"" address=""" & OffsetAdressBit(2) & """ />
                      <member name=""DO3"" address=""" & OffsetAdressBit(3) & """ />
                      <member name=""DO4"" address=""" & OffsetAdressBit(4) & """ />
                      <member name=""DO5"" address=""" & OffsetAdressBit(5) & """ />
                      <member name=""DO6"" address=""" & OffsetAdressBit(6) & """ />
                      <member name=""DO7"" address=""" & OffsetAdressBit(7) & """ />
                      <member name=""DO8"" address=""" & OffsetAdressBit(8) & """ />
                      <member name=""DO9"" address=""" & OffsetAdressBit(9) & """ />
                      <member name=""DO10"" address=""" & OffsetAdressBit(10) & """ />
                      <member name=""DO11"" address=""" & OffsetAdressBit(11) & """ />
                      <member name=""DO12"" address=""" & OffsetAdressBit(12) & """ />
                      <member name=""DO13"" address=""" & OffsetAdressBit(13) & """ />
                      <member name=""DO14"" address=""" & OffsetAdressBit(14) & """ />
                      <member name=""DO15"" address=""" & OffsetAdressBit(15) & """ />
                    </struct>
                  </member>"
        ' Advances after the full 16 outputs, so the next Ry module starts on a fresh block.
        Select Case DeviceType
            Case "X", "Y"
                If FX5Calculation.Checked Then
                    OffsetRyOctal += 16
                    OffsetRy = Oct(OffsetRyOctal)
                Else
                    OffsetRy += 16
                End If
            Case "B", "M", "L"
                OffsetRy += 16
            Case "D", "R", "ZR", "RD", "W"
                OffsetRy += 1
        End Select

        Return result
    End Function

    ''' <summary>
    ''' Same four-DO plus five-System_area layout as the NZ2FTS4_4TE builder, under its own name
    ''' prefix.
    ''' </summary>
    Private Function Global_NZ2FTS3_4R_Ry(ByVal DeviceType As String, ByVal StartAdress As String, ByVal DataSize As Integer, ByVal Position As Integer) As String
        Dim result As String = ""
        Dim OffsetAdressBit() As String

        OffsetAdressBit = AddressCalculationBit(DeviceType, StartAdress, DataSize, OffsetRy)
        result = "<member name=""NZ2FTS3_4R_Pos" & Position & "_Data"">
                    <struct>
                      <member name=""DO0"" address=""" & OffsetAdressBit(0) & """ />
                      <member name=""DO1"" address=""" & OffsetAdressBit(1) & """ />
                      <member name=""DO2"" address=""" & OffsetAdressBit(2) & """ />
                      <member name=""DO3"" address=""" & OffsetAdressBit(3) & """ />
                      <member name=""System_area0"" address=""" & OffsetAdressBit(4) & """ />
                      <member name=""System_area1"" address=""" & OffsetAdressBit(5) & """ />
                      <member name=""System_area2"" address=""" & OffsetAdressBit(6) & """ />
                      <member name=""System_area3"" address=""" & OffsetAdressBit(7) & """ />
                      <member name=""System_area4"" address=""" & OffsetAdressBit(8) & """ />
                    </struct>
                  </member>"
        ' After this step, OffsetRy points to the block the next Ry builder will use.
        Select Case DeviceType
            Case "X", "Y"
                If FX5Calculation.Checked Then
                    OffsetRyOctal += 16
                    OffsetRy = Oct(OffsetRyOctal)
                Else
                    OffsetRy += 16
                End If
            Case "B", "M", "L"
                OffsetRy += 16
            Case "D", "R", "ZR", "RD", "W"
                OffsetRy += 1
        End Select

        Return result
    End Function

#End Region

#End Region 'CC-LINK부분 2.Ayㄴ구간


End Class
