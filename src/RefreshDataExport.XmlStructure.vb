' Builds the pieces of a PLCopen TC6 project XML document that declares one structured data type
' and one global label of that type, and computes the device address strings used with it.
' HeaderStructure opens the document and leaves an open struct element. The member functions each
' return one variable fragment to append inside that struct. Global_Header then starts the globals
' section and stops inside an open variableStructDeviceAssignment element, so the order of
' concatenation matters. The two address functions turn a device letter, a start address and a
' count into arrays of address strings, and the text-changed handlers keep the export button and
' the device-type box in a usable state. Option Compare Text makes every string comparison here
' ignore case, including the Select Case on device types.
Option Compare Text
Partial Public Class RefreshDataExport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the struct member StatusWord_HeadStation_Rx of derived type Status_Word1_Rx, and
    ''' writes position as its variableLineNumber, so 4 gives number="4". The text is one multi-line
    ''' literal, so its line breaks and indentation are part of the output.
    ''' </summary>
    Private Function StatusWord_HeadStation_Rx(ByVal position As Integer) As String

        Return "<variable name=""StatusWord_HeadStation_Rx"" >
              <type>
                  <derived name=""Status_Word1_Rx""/>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""" & position & """ />
                </data>
                          </addData>
            </variable>"
    End Function
    ''' <summary>
    ''' Returns the member Status_Word_HeadStation_RWr typed Status_Word2_RWr_TSN.
    ''' Status_Word_HeadStation_RWr_CCLINK emits the same member name with another type, so a struct
    ''' should receive only one of the two, or it would declare that name twice.
    ''' </summary>
    Private Function Status_Word_HeadStation_RWr_TSN(ByVal position As Integer) As String

        Return "<variable name=""Status_Word_HeadStation_RWr"">
              <type>
                <derived name=""Status_Word2_RWr_TSN"" />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""" & position & """ />
                </data>
              </addData>
            </variable>"
    End Function
    ''' <summary>
    ''' Alternative to the TSN variant: it uses the same member name Status_Word_HeadStation_RWr
    ''' with derived type Status_Word2_RWr_CCLINK, and position goes only into variableLineNumber.
    ''' </summary>
    Private Function Status_Word_HeadStation_RWr_CCLINK(ByVal position As Integer) As String

        Return "<variable name=""Status_Word_HeadStation_RWr"">
              <type>
                <derived name=""Status_Word2_RWr_CCLINK"" />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""" & position & """ />
                </data>
              </addData>
            </variable>"
    End Function
    ''' <summary>
    ''' Member System_Area_HeadStation_RWr of type System_Area_RWr, and position becomes its line
    ''' number.
    ''' </summary>
    Private Function System_Area_HeadStation_RWr(ByVal position As Integer) As String

        Return "<variable name=""System_Area_HeadStation_RWr"">
              <type>
                <derived name=""System_Area_RWr"" />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""" & position & """ />
                </data>
              </addData>
            </variable>"
    End Function
    ''' <summary>
    ''' Member System_Area_HeadStation_RWw of type System_Area_RWw, and position becomes its line
    ''' number.
    ''' </summary>
    Private Function System_Area_HeadStation_RWw(ByVal position As Integer) As String

        Return "<variable name=""System_Area_HeadStation_RWw"">
              <type>
                <derived name=""System_Area_RWw"" />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""" & position & """ />
                </data>
              </addData>
            </variable>"
    End Function
    ''' <summary>
    ''' Member System_Area_HeadStation_Rx of type System_Area_Rx, and position becomes its line
    ''' number.
    ''' </summary>
    Private Function System_Area_HeadStation_Rx(ByVal position As Integer) As String

        Return "<variable name=""System_Area_HeadStation_Rx"">
              <type>
                <derived name=""System_Area_Rx"" />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""" & position & """ />
                </data>
              </addData>
            </variable>"
    End Function
    ''' <summary>
    ''' Member System_Area_HeadStation_Ry of type System_Area_Ry, and position becomes its line
    ''' number.
    ''' </summary>
    Private Function System_Area_HeadStation_Ry(ByVal position As Integer) As String

        Return "<variable name=""System_Area_HeadStation_Ry"">
              <type>
                <derived name=""System_Area_Ry"" />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""" & position & """ />
                </data>
              </addData>
            </variable>"
    End Function
    ''' <summary>
    ''' Declares a second member of type System_Area_Ry under the distinct name
    ''' System_Area_HeadStation_Ry_2. It can sit beside the member from System_Area_HeadStation_Ry
    ''' in the same struct without a name clash.
    ''' </summary>
    Private Function System_Area_HeadStation_Ry2(ByVal position As Integer) As String

        Return "<variable name=""System_Area_HeadStation_Ry_2"">
              <type>
                <derived name=""System_Area_Ry"" />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""" & position & """ />
                </data>
              </addData>
            </variable>"
    End Function
    ''' <summary>
    ''' Module data member. PositionPhysique is spliced into the member name and PositionGXworks
    ''' into the line number, so NZ2FTS4_4DE_Data(7, 3) yields the name NZ2FTS4_4DE_Pos3_Data with
    ''' number 7. Two calls with the same PositionPhysique produce the same member name.
    ''' </summary>
    Private Function NZ2FTS4_4DE_Data(ByVal PositionGXworks As Integer, ByVal PositionPhysique As Integer) As String

        Return "<variable name=""NZ2FTS4_4DE_Pos" & PositionPhysique & "_Data"">
              <type>
                <derived name=""NZ2FTS4_4D(E)_Process_Data"" />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""" & PositionGXworks & """ />
                </data>
              </addData>
            </variable>"
    End Function
    ''' <summary>
    ''' Same pattern as NZ2FTS4_4DE_Data, with the name NZ2FTS3_8DE_PosN_Data and the type
    ''' NZ2FTS3_8D(E)_Process_Data.
    ''' </summary>
    Private Function NZ2FTS3_8DE_Data(ByVal PositionGXworks As Integer, ByVal PositionPhysique As Integer) As String

        Return " <variable name=""NZ2FTS3_8DE_Pos" & PositionPhysique & "_Data"">
              <type>
                <derived name=""NZ2FTS3_8D(E)_Process_Data"" />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""" & PositionGXworks & """ />
                </data>
              </addData>
            </variable>"
    End Function
    ''' <summary>
    ''' Same pattern, with the name NZ2FTS1_16DE_PosN_Data and the type NZ2FTS1_16D(E)_Process_Data.
    ''' </summary>
    Private Function NZ2FTS1_16DE_Data(ByVal PositionGXworks As Integer, ByVal PositionPhysique As Integer) As String

        Return "<variable name=""NZ2FTS1_16DE_Pos" & PositionPhysique & "_Data"">
              <type>
                <derived name=""NZ2FTS1_16D(E)_Process_Data"" />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""" & PositionGXworks & """ />
                </data>
              </addData>
            </variable>"
    End Function
    ''' <summary>
    ''' The member name uses NZ2FTS2_4A with an underscore, while the derived type is
    ''' NZ2FTS2-4A_Process_Data with a hyphen. The type must exist under that hyphenated name.
    ''' </summary>
    Private Function NZ2FTS2_4A_Data(ByVal PositionGXworks As Integer, ByVal PositionPhysique As Integer) As String

        Return "<variable name=""NZ2FTS2_4A_Pos" & PositionPhysique & "_Data"">
              <type>
                <derived name=""NZ2FTS2-4A_Process_Data"" />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""" & PositionGXworks & """ />
                </data>
              </addData>
            </variable>"
    End Function
    ''' <summary>
    ''' Same pattern, with the name NZ2FTS4_4TE_PosN_Data and the type NZ2FTS4_4T(E)_Process_Data.
    ''' </summary>
    Private Function NZ2FTS4_4TE_Data(ByVal PositionGXworks As Integer, ByVal PositionPhysique As Integer) As String

        Return "<variable name=""NZ2FTS4_4TE_Pos" & PositionPhysique & "_Data"">
              <type>
                <derived name=""NZ2FTS4_4T(E)_Process_Data"" />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""" & PositionGXworks & """ />
                </data>
              </addData>
            </variable>"
    End Function
    ''' <summary>
    ''' Same pattern, with the name NZ2FTS2_8TE_PosN_Data and the type NZ2FTS2_8T(E)_Process_Data.
    ''' </summary>
    Private Function NZ2FTS2_8TE_Data(ByVal PositionGXworks As Integer, ByVal PositionPhysique As Integer) As String

        Return "<variable name=""NZ2FTS2_8TE_Pos" & PositionPhysique & "_Data"">
              <type>
                <derived name=""NZ2FTS2_8T(E)_Process_Data"" />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""" & PositionGXworks & """ />
                </data>
              </addData>
            </variable>"
    End Function
    ''' <summary>
    ''' Same pattern, with the name NZ2FTS1_16TE_PosN_Data and the type NZ2FTS1_16T(E)_Process_Data.
    ''' </summary>
    Private Function NZ2FTS1_16TE_Data(ByVal PositionGXworks As Integer, ByVal PositionPhysique As Integer) As String

        Return "<variable name=""NZ2FTS1_16TE_Pos" & PositionPhysique & "_Data"">
              <type>
                <derived name=""NZ2FTS1_16T(E)_Process_Data"" />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""" & PositionGXworks & """ />
                </data>
              </addData>
            </variable>"
    End Function
    ''' <summary>
    ''' Same pattern, with the name NZ2FTS3_4R_PosN_Data and the type NZ2FTS3_4R_Process_Data.
    ''' </summary>
    Private Function NZ2FTS3_4R_Data(ByVal PositionGXworks As Integer, ByVal PositionPhysique As Integer) As String

        Return " <variable name=""NZ2FTS3_4R_Pos" & PositionPhysique & "_Data"">
              <type>
                <derived name=""NZ2FTS3_4R_Process_Data"" />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""" & PositionGXworks & """ />
                </data>
              </addData>
            </variable>"
    End Function
    ''' <summary>
    ''' Same pattern, with the name NZ2FTS_60AD4_PosN_Data and the type NZ2FTS_60AD4_Process_Data.
    ''' </summary>
    Private Function NZ2FTS_60AD4_Data(ByVal PositionGXworks As Integer, ByVal PositionPhysique As Integer) As String

        Return "<variable name=""NZ2FTS_60AD4_Pos" & PositionPhysique & "_Data"">
              <type>
                <derived name=""NZ2FTS_60AD4_Process_Data"" />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""" & PositionGXworks & """ />
                </data>
              </addData>
            </variable>"
    End Function
    ''' <summary>
    ''' Same pattern, with the name NZ2FTS_60DA4_PosN_Data and the type NZ2FTS_60DA4_Process_Data.
    ''' </summary>
    Private Function NZ2FTS_60DA4_Data(ByVal PositionGXworks As Integer, ByVal PositionPhysique As Integer) As String

        Return "<variable name=""NZ2FTS_60DA4_Pos" & PositionPhysique & "_Data"">
              <type>
                <derived name=""NZ2FTS_60DA4_Process_Data"" />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""" & PositionGXworks & """ />
                </data>
              </addData>
            </variable>"
    End Function
    ''' <summary>
    ''' Same pattern, with the name NZ2FTS_60RD4_PosN_Data and the type NZ2FTS_60RD4_Process_Data.
    ''' </summary>
    Private Function NZ2FTS_60RD4_Data(ByVal PositionGXworks As Integer, ByVal PositionPhysique As Integer) As String

        Return "<variable name=""NZ2FTS_60RD4_Pos" & PositionPhysique & "_Data"">
              <type>
                <derived name=""NZ2FTS_60RD4_Process_Data"" />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""" & PositionGXworks & """ />
                </data>
              </addData>
            </variable>"
    End Function
    ''' <summary>
    ''' Same pattern, with the name NZ2FTS_60TD4_PosN_Data and the type NZ2FTS_60TD4_Process_Data.
    ''' </summary>
    Private Function NZ2FTS_60TD4_Data(ByVal PositionGXworks As Integer, ByVal PositionPhysique As Integer) As String

        Return "<variable name=""NZ2FTS_60TD4_Pos" & PositionPhysique & "_Data"">
              <type>
                <derived name=""NZ2FTS_60TD4_Process_Data"" />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""" & PositionGXworks & """ />
                </data>
              </addData>
            </variable>"
    End Function
    ''' <summary>
    ''' Read half of a module that gets two members. It uses the suffix _DataRead and the type
    ''' NZ2FTS_D62P2_Process_Data_RWr. NZ2FTS_D62P2_DataWrite uses _DataWrite, so both can share one
    ''' PositionPhysique without a name clash.
    ''' </summary>
    Private Function NZ2FTS_D62P2_DataRead(ByVal PositionGXworks As Integer, ByVal PositionPhysique As Integer) As String

        Return "<variable name=""NZ2FTS_D62P2_Pos" & PositionPhysique & "_DataRead"">
              <type>
                <derived name=""NZ2FTS_D62P2_Process_Data_RWr"" />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""" & PositionGXworks & """ />
                </data>
              </addData>
            </variable>"
    End Function
    ''' <summary>
    ''' Write half of the NZ2FTS_D62P2 pair, typed NZ2FTS_D62P2_Process_Data_RWw. It is usually
    ''' given the same two positions as the read half so the names line up.
    ''' </summary>
    Private Function NZ2FTS_D62P2_DataWrite(ByVal PositionGXworks As Integer, ByVal PositionPhysique As Integer) As String

        Return "<variable name=""NZ2FTS_D62P2_Pos" & PositionPhysique & "_DataWrite"">
              <type>
                <derived name=""NZ2FTS_D62P2_Process_Data_RWw"" />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""" & PositionGXworks & """ />
                </data>
              </addData>
            </variable>"
    End Function
    ''' <summary>
    ''' Same single-member pattern, with the name NZ2FTS_D66D1_PosN_Data and the type
    ''' NZ2FTS_D66D1_Process_Data.
    ''' </summary>
    Private Function NZ2FTS_D66D1_Data(ByVal PositionGXworks As Integer, ByVal PositionPhysique As Integer) As String

        Return "<variable name=""NZ2FTS_D66D1_Pos" & PositionPhysique & "_Data"">
              <type>
                <derived name=""NZ2FTS_D66D1_Process_Data"" />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""" & PositionGXworks & """ />
                </data>
              </addData>
            </variable>"
    End Function
    ''' <summary>
    ''' Read half of the NZ2FT_C24 pair, named with _DataRead and typed NZ2FT_C24_Process_Data_RWr.
    ''' The write half differs only in suffix and type.
    ''' </summary>
    Private Function NZ2FT_C24_DataRead(ByVal PositionGXworks As Integer, ByVal PositionPhysique As Integer) As String

        Return "<variable name=""NZ2FT_C24_Pos" & PositionPhysique & "_DataRead"">
              <type>
                <derived name=""NZ2FT_C24_Process_Data_RWr"" />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""" & PositionGXworks & """ />
                </data>
              </addData>
            </variable>"
    End Function

    ''' <summary>
    ''' Write half of the NZ2FT_C24 pair, named with _DataWrite and typed
    ''' NZ2FT_C24_Process_Data_RWw. Its deeper indentation only changes whitespace in the output.
    ''' </summary>
    Private Function NZ2FT_C24_DataWrite(ByVal PositionGXworks As Integer, ByVal PositionPhysique As Integer) As String
        Return "<variable name=""NZ2FT_C24_Pos" & PositionPhysique & "_DataWrite"">
                                                 <type>
                                                     <derived name=""NZ2FT_C24_Process_Data_RWw""/>
                                                 </type>
                                                 <addData>
                                                     <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                                                         <variableLineNumber number=""" & PositionGXworks & """/>
                                                     </data>
                                                 </addData>
                                             </variable>"
    End Function
    ''' <summary>
    ''' Opens the document with the XML declaration, the project root in the PLCopen TC6 namespace,
    ''' fixed file and content headers, and then types, dataTypes, dataType named Structure_Name,
    ''' baseType and struct, all left open. Member fragments go directly after this text. struct,
    ''' baseType, dataType and dataTypes must be closed before Global_Header, whose text starts with
    ''' &lt;pous /&gt; and &lt;/types&gt;. Structure_Name is inserted as is, so it must already be
    ''' valid attribute text.
    ''' </summary>
    Private Function HeaderStructure(ByVal Structure_Name As String) As String

        Return "<?xml version=""1.0"" encoding=""unicode""?>
<project xmlns:xsi="" http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" xmlns=""http://www.plcopen.org/xml/tc6_0201"">
    <fileHeader companyName="" MITSUBISHI ELECTRIC CORPORATION"" companyURL="" http://www.mitsubishielectric.com"" productName=""GX Works3"" productVersion=""1.096A"" creationDateTime=""2023-09-13T19:13:41+02:00""/>
    <contentHeader name="" XML_STlite"" modificationDateTime="" 2023-09-13T19:13:25+02:00"">
        <coordinateInfo>
            <fbd>
                <scaling x=""1"" y=""1""/>
            </fbd>
            <ld>
                <scaling x=""1"" y=""1""/>
            </ld>
            <sfc>
                <scaling x=""1"" y=""1""/>
            </sfc>
        </coordinateInfo>
    </contentHeader>
    <types>
        <dataTypes>
            <dataType name=""" & Structure_Name & """>
                <baseType>
                    <struct>"
    End Function

    ''' <summary>
    ''' Export is enabled only while this box holds text, and each edit restores the white
    ''' background. Each handler looks only at its own box, so the button state follows whichever of
    ''' this box and Global_Label_Groupe_Name was edited last.
    ''' </summary>
    Private Sub SDT_Name_TextChanged(sender As Object, e As EventArgs) Handles SDT_Name.TextChanged
        If SDT_Name.Text = "" Then BP_Export.Enabled = False Else BP_Export.Enabled = True
        SDT_Name.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Same rule for the global label group name box. It shares BP_Export with
    ''' SDT_Name_TextChanged, so the last edit of either box decides the button.
    ''' </summary>
    Private Sub Global_Label_Groupe_Name_TextChanged(sender As Object, e As EventArgs) Handles Global_Label_Groupe_Name.TextChanged
        If Global_Label_Groupe_Name.Text = "" Then BP_Export.Enabled = False Else BP_Export.Enabled = True
        Global_Label_Groupe_Name.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Returns bit device address strings for Nbr_Donnees bits from DeviceStartAdress, with
    ''' AdressOffset added at each step. The numbering depends on DeviceType and, for X and Y, on
    ''' FX5Calculation. A count below 16 is raised to 16 first. Slots past the last written address
    ''' stay Nothing, and a DeviceType not listed in the Select returns an array of Nothing only.
    ''' </summary>
    Private Function AddressCalculationBit(ByVal DeviceType As String, ByVal DeviceStartAdress As String, ByVal Nbr_Donnees As Integer, ByVal AdressOffset As Integer) As String()

        'Cette fonction calcule et formate les adresses de devices pour les bits

        If Nbr_Donnees < 16 Then Nbr_Donnees = 16
        ' Dim with an upper bound gives bound + 1 elements, so 16 data allocate 33 slots while the
        ' 16-per-block loops below write 32.
        Dim Address(Nbr_Donnees + 16) As String 'Matrice de sortie, on prévois une case en plus pour le cas ou on calculerait 1 seul device
        ' The \ is an integer division, so 16 and 24 give 1 and 40 gives 2; the loops then fill at
        ' most Nbr_Donnees + 16 slots.
        Dim Nbr_Boucle As Integer = Nbr_Donnees \ 16
        Dim NbrBouclesCount As Integer = Nbr_Boucle

        If Nbr_Boucle < 0 Then Nbr_Boucle = 0


        Dim Interator As Integer = 0
        Dim StartAdress As String = DeviceStartAdress
        Dim LCpt As Integer = 15

        ' Without FX5, blocks hold 16 hexadecimal addresses. With FX5, blocks hold 8 (LCpt 7) and
        ' there are twice as many passes. For 16 data this gives 3 blocks of 8 (X0 to X7, X10 to
        ' X17, X20 to X27) instead of 2 blocks of 16.
        If FX5Calculation.Checked = False Then
            LCpt = 15
            NbrBouclesCount = Nbr_Boucle
        Else
            LCpt = 7
            NbrBouclesCount = Nbr_Boucle * 2
        End If


        Select Case DeviceType

            Case "X", "Y"
                If FX5Calculation.Checked = False Then
                    ' The start is read as hexadecimal, and each pass writes 16 consecutive
                    ' addresses and then moves the start by 16. X with start 1F0 and offset 0
                    ' gives X1F0 to X1FF, then X200 to X20F. Hex writes capitals without leading
                    ' zeros, so a start of 00A0 yields XA0. A start that is not hexadecimal makes
                    ' CInt throw.
                    For i = 0 To Nbr_Boucle
                        For j = 0 To 15 Step 1
                            Address(Interator) = DeviceType & Hex(CInt("&H" & StartAdress) + j + AdressOffset)
                            Interator += 1
                        Next
                        StartAdress = Hex(CInt("&H" & StartAdress) + 16)
                    Next
                Else
                    For i = 0 To NbrBouclesCount
                        For j = 0 To LCpt

                            ' StartAdress is a string here, so + converts it and adds in decimal
                            ' before & prefixes the letter, which gives X0 to X7 from start 0.
                            ' Adding 10 after each block skips the digits 8 and 9, so the next
                            ' block is X10 to X17.
                            Address(Interator) = DeviceType & StartAdress + j + AdressOffset
                            Interator += 1
                        Next
                        StartAdress = StartAdress + 10
                    Next
                End If


            ' B uses the same hexadecimal blocks of 16 as X and Y without FX5, and it never reads
            ' FX5Calculation.
            Case "B"
                For i = 0 To Nbr_Boucle
                    For j = 0 To 15 Step 1
                        Address(Interator) = DeviceType & Hex(CInt("&H" & StartAdress) + j + AdressOffset)
                        Interator += 1
                    Next
                    StartAdress = Hex(CInt("&H" & StartAdress) + 16)
                Next


            Case "M", "L"
                ' M and L are decimal with one address per datum and no blocks, so M with start
                ' 100 and 20 data gives M100 to M119. Because of the clamp at the top, fewer than
                ' 16 data still produce 16 addresses.
                For i = 0 To Nbr_Donnees - 1
                    Address(Interator) = DeviceType & DeviceStartAdress + i + AdressOffset
                    Interator += 1
                Next

            ' Word devices are addressed bit by bit, and each pass produces the 16 bits of one
            ' word as word.bit. D with start 100 gives D100.0 to D100.F, then D101.0 onward. The
            ' word number is decimal, only the bit index is hexadecimal, and the offset shifts the
            ' word, not the bit.
            Case "D", "R", "ZR", "RD"
                For i = 0 To Nbr_Boucle
                    For j = 0 To 15 Step 1
                        Address(Interator) = DeviceType & DeviceStartAdress + AdressOffset & "." & Hex(j)
                        Interator += 1
                    Next
                    ' DeviceStartAdress is ByVal, so advancing it here leaves the caller's value
                    ' unchanged.
                    DeviceStartAdress = DeviceStartAdress + 1
                Next

            ' W word numbers are hexadecimal, so the word part is parsed with &H and written with
            ' Hex. Start 1A gives W1A.0 to W1A.F, then W1B.0. The offset shifts the word, not the
            ' bit.
            Case "W"
                For i = 0 To Nbr_Boucle
                    For j = 0 To 15 Step 1
                        Address(Interator) = DeviceType & Hex(CInt("&H" & StartAdress) + AdressOffset) & "." & Hex(j)
                        Interator += 1
                    Next
                    StartAdress = Hex(CInt("&H" & StartAdress) + 1)
                Next

        End Select


        ' The whole array is returned, trailing Nothing slots included, so the useful entries are
        ' those written, not Address.Length.
        Return Address
    End Function

    ''' <summary>
    ''' Returns one address per word for Nbr_Donnees words. Only D, R, ZR, RD and W are handled, and
    ''' any other type leaves every slot Nothing. The array has Nbr_Donnees + 1 slots, so its last
    ''' slot stays Nothing. With zero data the loop does not run.
    ''' </summary>
    Private Function AddressCalculationWord(ByVal DeviceType As String, ByVal DeviceStartAdress As String, ByVal Nbr_Donnees As Integer, ByVal AdressOffset As Integer) As String()

        'Cette fonction calcule et formate les adresses de devices pour les mots

        Dim Address(Nbr_Donnees) As String 'Matrice de sortie

        Dim LCpt As Integer = Nbr_Donnees - 1

        Dim Interator As Integer = 0
        Dim StartAdress As String = DeviceStartAdress

        Select Case DeviceType
            Case "D", "R", "ZR", "RD"
                ' Word numbers here are decimal: D with start 200, offset 0 and 3 data gives D200,
                ' D201 and D202, because + turns the start string into a number before & adds the
                ' letter.
                For j = 0 To LCpt Step 1
                    Address(Interator) = DeviceType & DeviceStartAdress + j + AdressOffset
                    Interator += 1
                Next
            Case "W"
                ' W word numbers are hexadecimal, parsed from StartAdress with &H and written with
                ' Hex. Start 1A0 with offset 0 gives W1A0, W1A1 and W1A2 for the first three
                ' words.
                For j = 0 To LCpt Step 1
                    If j / 15 <> 1 Then
                        Address(Interator) = DeviceType & Hex(CInt("&H" & StartAdress) + j + AdressOffset)
                        Interator += 1
                    Else
                        StartAdress = Hex(CInt("&H" & DeviceStartAdress.ToString) + 16 + AdressOffset)
                        Address(Interator) = DeviceType & Hex(CInt("&H" & StartAdress) + j + AdressOffset)
                        Interator += 1
                    End If
                Next

        End Select

        Return Address
    End Function

    ''' <summary>
    ''' Restricts the device-type box to the types the address functions handle and replaces
    ''' anything else with X. Writing Text raises TextChanged again, which then matches X and stops,
    ''' so there is no loop. Under Option Compare Text a lowercase entry such as zr is accepted and
    ''' kept as typed. Since the check runs on every change, a lone Z is replaced, so ZR must arrive
    ''' in a single change.
    ''' </summary>
    Private Sub RxDeviceType_TextChanged(sender As Object, e As EventArgs) Handles RxDeviceType.TextChanged
        Select Case RxDeviceType.Text
            Case "X", "M", "L", "B", "D", "W", "R", "ZR", "RD"
            Case Else
                RxDeviceType.Text = "X"
        End Select
    End Sub

    ''' <summary>
    ''' Continues the document after the data types. It closes types with an empty pous element,
    ''' opens instances, configurations, an unnamed configuration and a globalVars group named
    ''' GlobalNameGroupe, and declares one label GlobaleNameLabel of type GLobalSDT with
    ''' VariableLineNumber. It stops inside an open variableStructDeviceAssignment element, so
    ''' device assignments are appended right after it, and every open element up to project must be
    ''' closed afterwards. GLobalSDT must match the name given to HeaderStructure for the label to
    ''' use that struct.
    ''' </summary>
    Private Function Global_Header(ByVal GlobalNameGroupe As String, ByVal GlobaleNameLabel As String, ByVal GLobalSDT As String, ByVal VariableLineNumber As Integer) As String
        Return "<pous />
  </types>
  <instances>
    <configurations>
      <configuration name="""">
        <globalVars name=""" & GlobalNameGroupe & """>
          <variable name=""" & GlobaleNameLabel & """>
            <type>
              <derived name=""" & GLobalSDT & """ />
            </type>
            <addData>
              <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                <variableLineNumber number=""" & VariableLineNumber & """ />
              </data>
              <data name=""http://www.mitsubishielectric.com/xml/variableStructDeviceAssignment"" handleUnknown=""implementation"">
                <variableStructDeviceAssignment>"
    End Function
End Class
