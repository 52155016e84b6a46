Option Compare Text
Imports System.IO
Partial Public Class RefreshDataExport
    Inherits Form

    ''' <summary>
    ''' Builds the whole export in one pass and writes it through a single writer. The order is the
    ''' opening text from HeaderStructure, then one structure member per head station area and per
    ''' module, then the closing of that structure, the data type declarations, the label block
    ''' opened by Global_Header, and finally str_Variables. Inputs come from SliceIO_Main (the
    ''' ModuleInfo grid rows, the Module_Selected entries and HeadModuleName) and from this form's
    ''' text boxes. Each literal and helper result goes out with one WriteLine in the order it is
    ''' reached, so the order of calls below is the order of elements in the file.
    ''' </summary>
    Private Sub CreerFichierXML(ByVal FichierXML As String)

        ' The writer is a local variable and is never passed to another method. Every part of the
        ' document, from the helper results to the literals below, is therefore written from
        ' inside this method, in the sequence the code runs.
        Dim monfic As StreamWriter
        ' False truncates an existing file instead of appending to it. Encoding.Unicode writes
        ' UTF-16 little-endian with a byte-order mark, so any encoding named in the header text
        ' has to agree with that. A path that cannot be opened makes this constructor throw before
        ' anything is written. Nothing in this method catches it, so the exception reaches the
        ' caller and no message box appears.
        monfic = New StreamWriter(FichierXML, False, System.Text.Encoding.Unicode)

        ' One timestamp is taken per export and spliced into every dataType and into the label
        ' list, so all modification times in the file are identical. The clock value is local and
        ' carries the machine's own offset, e.g. T14:05:09+01:00, written in the invariant culture.
        Dim str_TimeChanged As String = DateTime.Now.ToString("yyyy-MM-ddTHH:mm:sszzz", Globalization.CultureInfo.InvariantCulture)

        ' This ends the structure data type whose opening text comes from HeaderStructure. It
        ' starts with that type's addData, so it has to follow "</baseType>", and its last line
        ' closes the dataType element.
        Dim str_Footer As String = "<addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' This holds the Status_Word1_Rx data type: 16 BOOL members numbered 1 to 16. In every
        ' type here, variableLineNumber runs from 1 up in declaration order.
        Dim str_SW1Rx As String = " <dataType name=""Status_Word1_Rx"">
        <baseType>
          <struct>
            <variable name=""Diagnostic_Alarm_Event_Notify"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
            <variable name=""Process_Alarm_Event_Notify"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""2"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit2"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""3"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit3"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""4"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit4"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""5"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit5"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""6"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit6"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""7"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit7"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""8"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit8"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""9"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit9"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""10"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit10"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""11"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit11"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""12"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit12"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""13"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit13"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""14"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit14"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""15"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit15"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""16"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' System_Area_Rx is one BOOL array 0..15, which is 16 bits.
        Dim str_SASRx As String = " <dataType name=""System_Area_Rx"">
        <baseType>
          <struct>
            <variable name=""System_Area"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""15"" />
                  <baseType>
                    <BOOL />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' System_Area_Ry has the same 16-bit layout as the Rx system area.
        Dim str_SASRy As String = "<dataType name=""System_Area_Ry"">
        <baseType>
          <struct>
            <variable name=""System_Area"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""15"" />
                  <baseType>
                    <BOOL />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' System_Area_RWr is a WORD array 0..2, three words. The RWw system area holds four words,
        ' so the two types are not interchangeable.
        Dim str_SASRWr As String = "<dataType name=""System_Area_RWr"">
        <baseType>
          <struct>
            <variable name=""System_Area"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""2"" />
                  <baseType>
                    <WORD />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' This is status word 2 for the NZ2FT-BT head. It differs from the _TSN type only in
        ' members 5 and 6, which here are the plain Error_bit4 and Error_bit5.
        Dim str_SW2Rwr_CCLink As String = " <dataType name=""Status_Word2_RWr_CCLINK"">
        <baseType>
          <struct>
            <variable name=""Summarized_Module_Diagnosis"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
            <variable name=""Station_pending"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""2"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit2"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""3"" />
                </data>
              </addData>
            </variable>
            <variable name=""Systembus_error"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""4"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit4"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""5"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit5"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""6"" />
                </data>
              </addData>
            </variable>
            <variable name=""IO_Configuration_Error"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""7"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit7"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""8"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit8"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""9"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit9"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""10"" />
                </data>
              </addData>
            </variable>
            <variable name=""Force_Mode_Active"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""11"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit11"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""12"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit12"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""13"" />
                </data>
              </addData>
            </variable>
            <variable name=""Voltage_Uout_Error"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""14"" />
                </data>
              </addData>
            </variable>
            <variable name=""Voltage_UIn_Error"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""15"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit15"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""16"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' This is status word 2 for the NZ2FT-GN head. Members 5 and 6 carry the two setting
        ' status bits. Both variants keep 16 BOOLs in the same positions.
        Dim str_SW2Rwr_TSN As String = " <dataType name=""Status_Word2_RWr_TSN"">
        <baseType>
          <struct>
            <variable name=""Summarized_Module_Diagnosis"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
            <variable name=""Station_pending"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""2"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit2"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""3"" />
                </data>
              </addData>
            </variable>
            <variable name=""Systembus_error"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""4"" />
                </data>
              </addData>
            </variable>
            <variable name=""Communication_Speed_Setting_Status"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""5"" />
                </data>
              </addData>
            </variable>
            <variable name=""CCLinkIETSN_Class_Setting_Status"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""6"" />
                </data>
              </addData>
            </variable>
            <variable name=""IO_Configuration_Error"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""7"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit7"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""8"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit8"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""9"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit9"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""10"" />
                </data>
              </addData>
            </variable>
            <variable name=""Force_Mode_Active"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""11"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit11"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""12"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit12"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""13"" />
                </data>
              </addData>
            </variable>
            <variable name=""Voltage_Uout_Error"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""14"" />
                </data>
              </addData>
            </variable>
            <variable name=""Voltage_UIn_Error"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""15"" />
                </data>
              </addData>
            </variable>
            <variable name=""Error_bit15"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""16"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' System_Area_RWw is a WORD array 0..3, four words.
        Dim str_SASRWw As String = " <dataType name=""System_Area_RWw"">
        <baseType>
          <struct>
            <variable name=""System_Area"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""3"" />
                  <baseType>
                    <WORD />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' This holds 4 DI bits, System_area0..3 and an 8-bit array, which is 4+4+8 = 16 bits for a
        ' four-point module.
        Dim Dttp_NZ2FTS4_4DE As String = "<dataType name=""NZ2FTS4_4D(E)_Process_Data"">
        <baseType>
          <struct>
            <variable name=""DI0"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI1"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""2"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI2"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""3"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI3"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""4"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_area0"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""5"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_area1"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""6"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_area2"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""7"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_area3"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""8"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_area4"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""7"" />
                  <baseType>
                    <BOOL />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""9"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' This holds 8 DI bits and an 8-bit system array, 16 bits in total.
        Dim Dttp_NZ2FTS3_8DE As String = "<dataType name=""NZ2FTS3_8D(E)_Process_Data"">
        <baseType>
          <struct>
            <variable name=""DI0"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI1"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""2"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI2"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""3"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI3"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""4"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI4"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""5"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI5"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""6"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI6"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""7"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI7"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""8"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_area"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""7"" />
                  <baseType>
                    <BOOL />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""9"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' This holds 16 DI bits with no system area.
        Dim Dttp_NZ2FTS1_16DE As String = " <dataType name=""NZ2FTS1_16D(E)_Process_Data"">
        <baseType>
          <struct>
            <variable name=""DI0"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI1"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""2"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI2"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""3"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI3"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""4"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI4"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""5"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI5"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""6"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI6"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""7"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI7"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""8"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI8"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""9"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI9"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""10"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI10"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""11"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI11"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""12"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI12"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""13"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI13"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""14"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI14"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""15"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI15"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""16"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' It has the same 4+4+8 = 16 bit layout as the four-point digital input type.
        Dim Dttp_NZ2FTS2_4A As String = "<dataType name=""NZ2FTS2-4A_Process_Data"">
        <baseType>
          <struct>
            <variable name=""DI0"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI1"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""2"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI2"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""3"" />
                </data>
              </addData>
            </variable>
            <variable name=""DI3"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""4"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_area0"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""5"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_area1"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""6"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_area2"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""7"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_area3"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""8"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_area4"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""7"" />
                  <baseType>
                    <BOOL />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""9"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' This holds 4 DO bits, System_area0..3 and an 8-bit array, 16 bits in total.
        Dim Dttp_NZ2FTS4_4TE As String = "<dataType name=""NZ2FTS4_4T(E)_Process_Data"">
        <baseType>
          <struct>
            <variable name=""DO0"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO1"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""2"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO2"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""3"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO3"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""4"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_area0"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""5"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_area1"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""6"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_area2"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""7"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_area3"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""8"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_area4"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""7"" />
                  <baseType>
                    <BOOL />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""9"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' This holds 8 DO bits and an 8-bit system array, 16 bits in total.
        Dim Dttp_NZ2FTS2_8TE As String = "<dataType name=""NZ2FTS2_8T(E)_Process_Data"">
        <baseType>
          <struct>
            <variable name=""DO0"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO1"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""2"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO2"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""3"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO3"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""4"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO4"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""5"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO5"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""6"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO6"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""7"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO7"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""8"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_area"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""7"" />
                  <baseType>
                    <BOOL />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""9"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' This holds 16 DO bits with no system area.
        Dim Dttp_NZ2FTS1_16TE As String = "<dataType name=""NZ2FTS1_16T(E)_Process_Data"">
        <baseType>
          <struct>
            <variable name=""DO0"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO1"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""2"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO2"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""3"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO3"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""4"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO4"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""5"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO5"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""6"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO6"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""7"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO7"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""8"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO8"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""9"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO9"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""10"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO10"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""11"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO11"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""12"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO12"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""13"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO13"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""14"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO14"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""15"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO15"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""16"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' It has the same 4+4+8 = 16 bit layout as the four-point digital output type.
        Dim Dttp_NZ2FTS3_4R As String = "<dataType name=""NZ2FTS3_4R_Process_Data"">
        <baseType>
          <struct>
            <variable name=""DO0"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO1"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""2"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO2"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""3"" />
                </data>
              </addData>
            </variable>
            <variable name=""DO3"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""4"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_area0"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""5"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_area1"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""6"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_area2"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""7"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_area3"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""8"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_area4"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""7"" />
                  <baseType>
                    <BOOL />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""9"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' This holds one INT per channel, four in total.
        Dim Dttp_NZ2FTS_60AD4 As String = " <dataType name=""NZ2FTS_60AD4_Process_Data"">
        <baseType>
          <struct>
            <variable name=""AI0"">
              <type>
                <INT />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
            <variable name=""AI1"">
              <type>
                <INT />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""2"" />
                </data>
              </addData>
            </variable>
            <variable name=""AI2"">
              <type>
                <INT />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""3"" />
                </data>
              </addData>
            </variable>
            <variable name=""AI3"">
              <type>
                <INT />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""4"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' This holds one INT per output channel, four in total.
        Dim Dttp_NZ2FTS_60DA4 As String = "<dataType name=""NZ2FTS_60DA4_Process_Data"">
        <baseType>
          <struct>
            <variable name=""AO0"">
              <type>
                <INT />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
            <variable name=""AO1"">
              <type>
                <INT />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""2"" />
                </data>
              </addData>
            </variable>
            <variable name=""AO2"">
              <type>
                <INT />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""3"" />
                </data>
              </addData>
            </variable>
            <variable name=""AO3"">
              <type>
                <INT />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""4"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' This holds one INT per RTD channel, four in total.
        Dim Dttp_NZ2FTS_60RD4 As String = "<dataType name=""NZ2FTS_60RD4_Process_Data"">
        <baseType>
          <struct>
            <variable name=""RTD0"">
              <type>
                <INT />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
            <variable name=""RTD1"">
              <type>
                <INT />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""2"" />
                </data>
              </addData>
            </variable>
            <variable name=""RTD2"">
              <type>
                <INT />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""3"" />
                </data>
              </addData>
            </variable>
            <variable name=""RTD3"">
              <type>
                <INT />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""4"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' Declares a 17-member structure. Members 1 to 4 are upper-limit flags for channels 0 to
        ' 3, and 5 to 8 are four single system BOOLs. Members 9 to 12 are lower-limit flags for
        ' channels 0 to 3, and 13 to 16 are four more system BOOLs. Member 17 is a WORD. The
        ' sixteen BOOLs make 4+4+4+4 = 16 bits ahead of the word. Its modification time is the
        ' shared str_TimeChanged.
        Dim Dttp_NZ2FTS_60RD4_Warning As String = "<dataType name=""NZ2FTS_60RD4_Warning_Data"">
        <baseType>
          <struct>
            <variable name=""Upper_limit_exceeded _channel 0"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
            <variable name=""Upper_limit_exceeded _channel 1"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""2"" />
                </data>
              </addData>
            </variable>
            <variable name=""Upper_limit_exceeded _channel 2"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""3"" />
                </data>
              </addData>
            </variable>
            <variable name=""Upper_limit_exceeded _channel 3"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""4"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_Area1"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""5"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_Area2"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""6"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_Area3"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""7"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_Area4"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""8"" />
                </data>
              </addData>
            </variable>
            <variable name=""Lower_limit_exceeded _channel 0"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""9"" />
                </data>
              </addData>
            </variable>
            <variable name=""Lower_limit_exceeded _channel 1"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""10"" />
                </data>
              </addData>
            </variable>
            <variable name=""Lower_limit_exceeded _channel 2"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""11"" />
                </data>
              </addData>
            </variable>
            <variable name=""Lower_limit_exceeded _channel 3"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""12"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_Area5"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""13"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_Area6"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""14"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_Area7"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""15"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_Area8"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""16"" />
                </data>
              </addData>
            </variable>
            <variable name=""Time stamp"">
              <type>
                <WORD />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""17"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' This holds one INT per thermocouple channel, four in total.
        Dim Dttp_NZ2FTS_60TD4 As String = "<dataType name=""NZ2FTS_60TD4_Process_Data"">
        <baseType>
          <struct>
            <variable name=""TC0_CH0"">
              <type>
                <INT />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
            <variable name=""TC1_CH1"">
              <type>
                <INT />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""2"" />
                </data>
              </addData>
            </variable>
            <variable name=""TC2_CH2"">
              <type>
                <INT />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""3"" />
                </data>
              </addData>
            </variable>
            <variable name=""TC3_CH3"">
              <type>
                <INT />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""4"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' Has the same 17-member layout as the RD4 warning type, member for member: four
        ' upper-limit BOOLs, four system BOOLs, four lower-limit BOOLs, four system BOOLs, then a
        ' WORD as member 17. Only the dataType name and the leading space of the literal differ.
        Dim Dttp_NZ2FTS_60TD4_Warning As String = " <dataType name=""NZ2FTS_60TD4_Warning_Data"">
        <baseType>
          <struct>
            <variable name=""Upper_limit_exceeded _channel 0"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
            <variable name=""Upper_limit_exceeded _channel 1"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""2"" />
                </data>
              </addData>
            </variable>
            <variable name=""Upper_limit_exceeded _channel 2"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""3"" />
                </data>
              </addData>
            </variable>
            <variable name=""Upper_limit_exceeded _channel 3"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""4"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_Area1"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""5"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_Area2"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""6"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_Area3"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""7"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_Area4"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""8"" />
                </data>
              </addData>
            </variable>
            <variable name=""Lower_limit_exceeded _channel 0"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""9"" />
                </data>
              </addData>
            </variable>
            <variable name=""Lower_limit_exceeded _channel 1"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""10"" />
                </data>
              </addData>
            </variable>
            <variable name=""Lower_limit_exceeded _channel 2"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""11"" />
                </data>
              </addData>
            </variable>
            <variable name=""Lower_limit_exceeded _channel 3"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""12"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_Area5"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""13"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_Area6"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""14"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_Area7"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""15"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_Area8"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""16"" />
                </data>
              </addData>
            </variable>
            <variable name=""Time stamp"">
              <type>
                <WORD />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""17"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' Declares 16 BOOL members numbered 1 to 16, which mix system bits with per-counter flags
        ' and input track states, followed by a WORD as member 17. That is the same 16 bits plus
        ' one word as the two analog warning types.
        Dim Dttp_NZ2FTS_D62P2_Warning As String = "<dataType name=""NZ2FTS_D62P2_Warning_Data"">
        <baseType>
          <struct>
            <variable name=""System_Area1"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_Area2"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""2"" />
                </data>
              </addData>
            </variable>
            <variable name=""Counter0_Overflow_underflow_ or_end_value_reached"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""3"" />
                </data>
              </addData>
            </variable>
            <variable name=""Counter0_Comparison_value_reached"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""4"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_Area3"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""5"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_Area4"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""6"" />
                </data>
              </addData>
            </variable>
            <variable name=""Counter1_Overflow_underflow_ or_end_value_reached"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""7"" />
                </data>
              </addData>
            </variable>
            <variable name=""Counter0_Comparison_value_reached"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""8"" />
                </data>
              </addData>
            </variable>
            <variable name=""Status_Counter0_Input_channel0_Track A"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""9"" />
                </data>
              </addData>
            </variable>
            <variable name=""Status_Counter0_Input_channel0_Track B"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""10"" />
                </data>
              </addData>
            </variable>
            <variable name=""Status_Counter1_Input_channel0_Track A"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""11"" />
                </data>
              </addData>
            </variable>
            <variable name=""Status_Counter2_Input_channel0_Track B"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""12"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_Area5"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""13"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_Area6"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""14"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_Area7"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""15"" />
                </data>
              </addData>
            </variable>
            <variable name=""System_Area8"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""16"" />
                </data>
              </addData>
            </variable>
            <variable name=""Time stamp"">
              <type>
                <WORD />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""17"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' This holds two DINT counter values, then 16 status bits per counter: members 3..18 for
        ' counter 0 and 19..34 for counter 1.
        Dim Dttp_NZ2FTS_D62P2_RWr As String = "<dataType name=""NZ2FTS_D62P2_Process_Data_RWr"">
        <baseType>
          <struct>
            <variable name=""I_Counter0_I_CounterValue"">
              <type>
                <DINT />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter1_I_CounterValue"">
              <type>
                <DINT />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""2"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter0_Status_System_Area1"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""3"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter0_Status_Comparison_Bit_Released"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""4"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter0_Status_SW_Gate_Active"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""5"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter0_Status_System_area2"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""6"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter0_Status_System_area3"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""7"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter0_Status_Internal_Gate_Active"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""8"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter0_Status_Comparison_bit_active"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""9"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter0_Status_I_Counter_direction_down"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""10"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter0_Status_I_Counter_direction_up"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""11"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter0_Status_Comparison_condition_met"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""12"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter0_Status_End_value_reached"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""13"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter0_Status_Overflow_performed"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""14"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter0_Status_Underflow_performed"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""15"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter0_Status_Zero_crossing_performed"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""16"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter0_Status_System_area4"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""17"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter0_Status_System_area5"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""18"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter1_Status_System_Area1"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""19"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter1_Status_Comparison_Bit_Released"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""20"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter1_Status_SW_Gate_Active"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""21"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter1_Status_System_area2"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""22"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter1_Status_System_area3"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""23"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter1_Status_Internal_Gate_Active"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""24"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter1_Status_Comparison_bit_active"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""25"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter1_Status_I_Counter_direction_down"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""26"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter1_Status_I_Counter_direction_up"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""27"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter1_Status_Comparison_condition_met"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""28"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter1_Status_End_value_reached"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""29"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter1_Status_Overflow_performed"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""30"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter1_Status_Underflow_performed"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""31"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter1_Status_Zero_crossing_performed"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""32"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter1_Status_System_area4"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""33"" />
                </data>
              </addData>
            </variable>
            <variable name=""I_Counter1_Status_System_area5"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""34"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' This holds two DINT comparison values, then one 16-bit control word per counter. The
        ' control word is 1+1+1+2+1+1+2+1+1+5 = 16 bits, in members 3..12 for counter 0 and 13..22
        ' for counter 1. An array member takes one member number but several bits.
        Dim Dttp_NZ2FTS_D62P2_RWw As String = "<dataType name=""NZ2FTS_D62P2_Process_Data_RWw"">
        <baseType>
          <struct>
            <variable name=""O_Counter0_Comparison_Value"">
              <type>
                <DINT />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
            <variable name=""O_Counter1_Comparison_Value"">
              <type>
                <DINT />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""2"" />
                </data>
              </addData>
            </variable>
            <variable name=""O_Counter0_Controlword_System_area1"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""3"" />
                </data>
              </addData>
            </variable>
            <variable name=""O_Counter0_Controlword_Release_comparison_bit"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""4"" />
                </data>
              </addData>
            </variable>
            <variable name=""O_Counter0_Controlword_Set_SW_gate"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""5"" />
                </data>
              </addData>
            </variable>
            <variable name=""O_Counter0_Controlword_System_area2"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""1"" />
                  <baseType>
                    <BOOL />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""6"" />
                </data>
              </addData>
            </variable>
            <variable name=""O_Counter0_Controlword_Load_set_value"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""7"" />
                </data>
              </addData>
            </variable>
            <variable name=""O_Counter0_Controlword_Reset_status_bits"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""8"" />
                </data>
              </addData>
            </variable>
            <variable name=""O_Counter0_Controlword_System_area3"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""1"" />
                  <baseType>
                    <BOOL />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""9"" />
                </data>
              </addData>
            </variable>
            <variable name=""O_Counter0_Controlword_Deactivate_comparison_bit"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""10"" />
                </data>
              </addData>
            </variable>
            <variable name=""O_Counter0_Controlword_Reset_SW_gate"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""11"" />
                </data>
              </addData>
            </variable>
            <variable name=""O_Counter0_Controlword_System_area4"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""4"" />
                  <baseType>
                    <BOOL />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""12"" />
                </data>
              </addData>
            </variable>
            <variable name=""O_Counter1_Controlword_System_area1"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""13"" />
                </data>
              </addData>
            </variable>
            <variable name=""O_Counter1_Controlword_Release_comparison_bit"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""14"" />
                </data>
              </addData>
            </variable>
            <variable name=""O_Counter1_Controlword_Set_SW_gate"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""15"" />
                </data>
              </addData>
            </variable>
            <variable name=""O_Counter1_Controlword_System_area2"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""1"" />
                  <baseType>
                    <BOOL />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""16"" />
                </data>
              </addData>
            </variable>
            <variable name=""O_Counter1_Controlword_Load_set_value"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""17"" />
                </data>
              </addData>
            </variable>
            <variable name=""O_Counter1_Controlword_Reset_status_bits"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""18"" />
                </data>
              </addData>
            </variable>
            <variable name=""O_Counter1_Controlword_System_area3"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""1"" />
                  <baseType>
                    <BOOL />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""19"" />
                </data>
              </addData>
            </variable>
            <variable name=""O_Counter1_Controlword_Deactivate_comparison_bit"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""20"" />
                </data>
              </addData>
            </variable>
            <variable name=""O_Counter1_Controlword_Reset_SW_gate"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""21"" />
                </data>
              </addData>
            </variable>
            <variable name=""O_Counter1_Controlword_System_area4"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""4"" />
                  <baseType>
                    <BOOL />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""22"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' This holds one DINT encoder value followed by one WORD.
        Dim Dttp_NZ2FTS_D66D1 As String = "<dataType name=""NZ2FTS_D66D1_Process_Data"">
        <baseType>
          <struct>
            <variable name=""Encoder_Value"">
              <type>
                <DINT />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
            <variable name=""Time_Stamp"">
              <type>
                <WORD />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""2"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' Declares a structure data type whose struct element is empty. It has no members and no
        ' variableLineNumber entries, and only its name and the shared modification time are
        ' filled in.
        Dim Dttp_NZ2FT_C24_Status_Diag As String = " <dataType name=""NZ2FT_C24_Status_Diag"">
        <baseType>
          <struct />
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' The bit part has two 8-bit groups. The status bits are 1+1+1+2+2+1 = 8, and the length
        ' bits are 4+2+1+1 = 8. Seven INT words of received data follow. The leading spaces in the
        ' literal are only whitespace between elements.
        Dim Dttp_NZ2FT_C24_RWr As String = "      <dataType name=""NZ2FT_C24_Process_Data_RWr"">
        <baseType>
          <struct>
            <variable name=""Status_Diag_DataInReceiveBuffer"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
            <variable name=""Status_diag_ReceiveBufferNearlyFull"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""2"" />
                </data>
              </addData>
            </variable>
            <variable name=""Status_diag_SystemArea"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""3"" />
                </data>
              </addData>
            </variable>
            <variable name=""Status_diag_RX_CNT"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""1"" />
                  <baseType>
                    <BOOL />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""4"" />
                </data>
              </addData>
            </variable>
            <variable name=""Status_diag_TX_CNT_ACK"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""1"" />
                  <baseType>
                    <BOOL />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""5"" />
                </data>
              </addData>
            </variable>
            <variable name=""Status_diag_STAT"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""6"" />
                </data>
              </addData>
            </variable>
            <variable name=""Length_Diag_Data_LengthOfData"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""3"" />
                  <baseType>
                    <BOOL />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""7"" />
                </data>
              </addData>
            </variable>
            <variable name=""Length_Diag_Data_SystemArea"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""1"" />
                  <baseType>
                    <BOOL />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""8"" />
                </data>
              </addData>
            </variable>
            <variable name=""Length_Diag_Data_FrameError"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""9"" />
                </data>
              </addData>
            </variable>
            <variable name=""Length_Diag_Data_RX_BufferOverflow"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""10"" />
                </data>
              </addData>
            </variable>
            <variable name=""Received_Data"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""6"" />
                  <baseType>
                    <INT />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""11"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' This holds 1+1+1+2+2+1 = 8 status bits and 4+4 = 8 length bits, then seven INT words to
        ' transmit. That is the same size as the receive side: 16 bits plus seven words.
        Dim Dttp_NZ2FT_C24_RWw As String = "<dataType name=""NZ2FT_C24_Process_Data_RWw"">
        <baseType>
          <struct>
            <variable name=""Status_Diag_RXBUF_FLUSH"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""1"" />
                </data>
              </addData>
            </variable>
            <variable name=""Status_Diag_TXBUF_FLUSH"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""2"" />
                </data>
              </addData>
            </variable>
            <variable name=""Status_Diag_TX_HWBUFFER"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""3"" />
                </data>
              </addData>
            </variable>
            <variable name=""Status_Diag_TX_CNT"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""1"" />
                  <baseType>
                    <BOOL />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""4"" />
                </data>
              </addData>
            </variable>
            <variable name=""Status_Diag_RX_CNT_ACK"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""1"" />
                  <baseType>
                    <BOOL />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""5"" />
                </data>
              </addData>
            </variable>
            <variable name=""Status_Diag_STATRES"">
              <type>
                <BOOL />
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""6"" />
                </data>
              </addData>
            </variable>
            <variable name=""Length_TX_Byte_CNT"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""3"" />
                  <baseType>
                    <BOOL />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""7"" />
                </data>
              </addData>
            </variable>
            <variable name=""Length_SystemArea"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""3"" />
                  <baseType>
                    <BOOL />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""8"" />
                </data>
              </addData>
            </variable>
            <variable name=""Transmission_Data"">
              <type>
                <array>
                  <dimension lower=""0"" upper=""6"" />
                  <baseType>
                    <INT />
                  </baseType>
                </array>
              </type>
              <addData>
                <data name=""http://www.mitsubishielectric.com/xml/variableLineNumber"" handleUnknown=""implementation"">
                  <variableLineNumber number=""9"" />
                </data>
              </addData>
            </variable>
          </struct>
        </baseType>
        <addData>
          <data name=""http://www.mitsubishielectric.com/xml/dataTypeProperties"" handleUnknown=""implementation"">
            <dataTypeProperties modificationDateTime=""" & str_TimeChanged & """ />
          </data>
        </addData>
      </dataType>"

        ' This closes the last label's device assignment and every element still open from
        ' Global_Header up to the project root. It also sets the PLC type given in the literal. It
        ' is written last, and nothing may follow it.
        Dim str_Variables As String = "</variableStructDeviceAssignment>
              </data>
            </addData>
          </variable>
          <addData>
            <data name=""http://www.mitsubishielectric.com/xml/varListProperties"" handleUnknown=""implementation"">
              <varListProperties modificationDateTime=""" & str_TimeChanged & """ />
            </data>
          </addData>
        </globalVars>
      </configuration>
    </configurations>
  </instances>
  <addData>
    <data name=""http://www.mitsubishielectric.com/xml/projectPlcType"" handleUnknown=""implementation"">
      <projectPlcType name=""R08"" />
    </data>
  </addData>
</project>"

        ' Declared with no type, i is the row index for every loop in this method and is also
        ' handed to the member and label writers. Each For statement below sets it back to 1
        ' before its pass, so no pass depends on where the previous one stopped.
        Dim i

        ' Everything written into the file sits inside this test. With no rows the file has
        ' already been created or truncated when the writer was opened. It is then closed empty,
        ' but the form still closes and the saved message still appears. With exactly one row,
        ' every loop below runs zero times because they all start at index 1. All four flags then
        ' stay False, and the file holds only the header, an empty struct, the footer, the label
        ' header and the closing block.
        If SliceIO_Main.ModuleInfo.Rows.Count > 0 Then

            'This verifications are done in order to define if the HeadStations contain datas in READ (Rx , Ry , RWr) OR in WRITE (RWw) sections
            '-----------
            checkStatusRx = False
            ' All four flags are reset on every call, so a section from an earlier export does not
            ' come back once its modules are gone. A flag left False drops that whole section: its
            ' head station members, its data types and its labels.
            checkStatusRy = False
            ' checkStatusRWr is declared outside this method and keeps its value between calls.
            ' Resetting it first makes this call depend only on the current grid. It gates the RWr
            ' member block, the RWr data types and the RWr labels.
            checkStatusRWr = False
            ' checkStatusRWw gates the three RWw blocks in the same way. Only NZ2FTS_60DA4,
            ' NZ2FTS_D62P2 and NZ2FT_C24 rows can set it below.
            checkStatusRWw = False

            ' Row 0 is never scanned, here or in any later loop, because every pass starts at
            ' index 1. Whatever row 0 holds contributes no flag, member, data type or label.
            ' Module_Selected(i) is read with the same index as ModuleInfo.Rows(i), so the two
            ' collections have to stay aligned row for row.
            For i = 1 To SliceIO_Main.ModuleInfo.Rows.Count - 1
                ' Rows whose second cell is NZ2FTPDI or NZ2FTPDO are left out of this flag pass
                ' only. The later passes pick rows by XML_Name alone and never look at this cell.
                ' Because of Option Compare Text, these comparisons ignore letter case. The same
                ' holds for every module-name test and Select Case in this method.
                If SliceIO_Main.ModuleInfo.Rows(i).Cells(1).Value <> "NZ2FTPDI" And SliceIO_Main.ModuleInfo.Rows(i).Cells(1).Value <> "NZ2FTPDO" Then

                    ' The name comes from Module_Selected at index i, while the skip test above
                    ' reads the grid cell. The two sources are never compared, so this pass goes
                    ' by XML_Name alone once a row gets past the cell test. Module_Selected has to
                    ' hold an entry for every grid index from 1 to Rows.Count - 1.
                    Dim XmlModuleName As String = SliceIO_Main.Module_Selected(i).XML_Name

                    ' The E and non-E forms of each digital input module, plus NZ2FTS2_4A, switch
                    ' on the Rx section. An XML_Name matching none of these branches sets no flag,
                    ' and every later pass skips it too. Such a module leaves nothing in the file.
                    If XmlModuleName = "NZ2FTS4_4DE" Or XmlModuleName = "NZ2FTS3_8DE" Or XmlModuleName = "NZ2FTS1_16DE" Or XmlModuleName = "NZ2FTS4_4D" Or XmlModuleName = "NZ2FTS3_8D" Or XmlModuleName = "NZ2FTS1_16D" Or XmlModuleName = "NZ2FTS2_4A" Then
                        ' Setting a flag more than once changes nothing: three input modules leave
                        ' checkStatusRx True just as one would. The flag records only that at
                        ' least one Rx module exists. The counting and writing happen in the later
                        ' passes.
                        checkStatusRx = True
                    ElseIf XmlModuleName = "NZ2FTS4_4TE" Or XmlModuleName = "NZ2FTS2_8TE" Or XmlModuleName = "NZ2FTS1_16TE" Or XmlModuleName = "NZ2FTS4_4T" Or XmlModuleName = "NZ2FTS2_8T" Or XmlModuleName = "NZ2FTS1_16T" Or XmlModuleName = "NZ2FTS3_4R" Then
                        ' The digital output modules, in both forms, and NZ2FTS3_4R switch on the
                        ' Ry section.
                        checkStatusRy = True
                    ElseIf XmlModuleName = "NZ2FTS_60AD4" Or XmlModuleName = "NZ2FTS_60RD4" Or XmlModuleName = "NZ2FTS_60TD4" Or XmlModuleName = "NZ2FTS_D66D1" Then
                        ' These modules only have a read process image, so they need RWr and never
                        ' RWw.
                        checkStatusRWr = True
                    ElseIf XmlModuleName = "NZ2FTS_60DA4" Then
                        ' NZ2FTS_60DA4 is the only module here that needs RWw alone.
                        checkStatusRWw = True
                    ElseIf XmlModuleName = "NZ2FT_C24" Then
                        ' NZ2FT_C24 has both an _RWr and an _RWw data type, so it turns on both
                        ' word sections.
                        checkStatusRWr = True
                        ' Both flags are set from one row. A grid whose only word module is
                        ' NZ2FT_C24 still produces an RWr section and an RWw section, each with
                        ' its own head station system area.
                        checkStatusRWw = True
                    ElseIf XmlModuleName = "NZ2FTS_D62P2" Then
                        ' The same applies to NZ2FTS_D62P2, which also has separate _RWr and _RWw
                        ' data types.
                        checkStatusRWr = True
                        ' One NZ2FTS_D62P2 row is enough to open both word sections, and each
                        ' section then writes its own half of that module.
                        checkStatusRWw = True
                    End If
                End If
            Next i
            '----------

            monfic.WriteLine(HeaderStructure(SDT_Name.Text))

            'This part of the code gives the Header Station data's type for Rx , Ry , RWr , RWw
            '------------

            Dim varCountRead As Integer = 1
            ' varCountRead is the running member number handed to each member writer. It starts at
            ' 1 and goes up by one after each member, carrying on across all four sections.
            ' Example: Rx with two input modules gives the status word 1, the modules 2 and 3, and
            ' the system area 4. The first Ry member is then 5.
            If checkStatusRx = True Then


                ' The Rx members are the status word, then one member per input module in row
                ' order, then the system area. The data type pass and the label pass further down
                ' follow the same sections and the same row order. A module type added to one pass
                ' has to be added to the others at the matching place.
                monfic.WriteLine(StatusWord_HeadStation_Rx(varCountRead))
                ' Rx is always the first section written, so the status word here is always member
                ' 1, and the first matched input module gets member 2.
                varCountRead += 1

                ' Row order decides member order. The E and non-E forms of a module share one
                ' writer.
                For i = 1 To SliceIO_Main.ModuleInfo.Rows.Count - 1

                    ' Each pass reads XML_Name again for its row, and nothing stores it between
                    ' passes. The member, data type and label passes stay in step only while
                    ' Module_Selected does not change during the export.
                    Dim XmlModuleName As String = SliceIO_Main.Module_Selected(i).XML_Name

                    ' A row matching none of these four branches gets no Rx member and uses up no
                    ' member number, whether it holds an output module, a word module or an
                    ' unknown name. Example: rows 1 to 3 hold NZ2FTS4_4D, NZ2FTS_60AD4 and
                    ' NZ2FTS3_8DE. Row 1 gets member 2, row 2 is passed over here, and row 3 gets
                    ' member 3.
                    If XmlModuleName = "NZ2FTS4_4DE" Or XmlModuleName = "NZ2FTS4_4D" Then
                        ' The writer receives the running member number and the row index i, and
                        ' its result is written as one WriteLine. Two rows of the same module type
                        ' make two calls and so two members.
                        monfic.WriteLine(NZ2FTS4_4DE_Data(varCountRead, i))
                        ' The increment comes right after each write, so the numbers stay
                        ' consecutive with no gaps. A branch that wrote without incrementing would
                        ' give its member and the next one the same number.
                        varCountRead += 1
                    ElseIf XmlModuleName = "NZ2FTS3_8DE" Or XmlModuleName = "NZ2FTS3_8D" Then
                        ' The eight-point input module, in either form, uses this one writer, just
                        ' as both forms share one data type later.
                        monfic.WriteLine(NZ2FTS3_8DE_Data(varCountRead, i))
                        ' The counter now points at the next free number for whatever member comes
                        ' next in the grid.
                        varCountRead += 1
                    ElseIf XmlModuleName = "NZ2FTS1_16DE" Or XmlModuleName = "NZ2FTS1_16D" Then
                        ' The sixteen-point input module, in either form, uses this writer. Its
                        ' data type has no system area, unlike the four-point and eight-point
                        ' input types.
                        monfic.WriteLine(NZ2FTS1_16DE_Data(varCountRead, i))
                        ' As in the other branches, one write is paired with one increment.
                        varCountRead += 1
                    ElseIf XmlModuleName = "NZ2FTS2_4A" Then
                        ' NZ2FTS2_4A has no E form, so a single name matches it.
                        monfic.WriteLine(NZ2FTS2_4A_Data(varCountRead, i))
                        ' After the last matched row, the counter holds the number the Rx system
                        ' area will take.
                        varCountRead += 1
                    End If

                Next i

                ' The Rx system area is always the last Rx member, after every input module.
                monfic.WriteLine(System_Area_HeadStation_Rx(varCountRead))
                ' With n matched input rows, the Rx block uses members 1 to n + 2 and leaves the
                ' counter at n + 3. For n = 3 that is members 1 to 5 and a counter of 6, which
                ' becomes the first Ry number.
                varCountRead += 1

            End If

            ' Ry numbering starts wherever Rx stopped, or at 1 when Rx was skipped. Example: with
            ' no input modules and two output modules, Ry takes members 1 to 4: system area 1,
            ' modules 2 and 3, closing system area 4.
            If checkStatusRy = True Then

                ' The Ry block has no status word. It opens with one head station system area and
                ' closes with a second one, around the output modules.
                monfic.WriteLine(System_Area_HeadStation_Ry(varCountRead))
                ' With m matched output rows, the Ry block uses m + 2 members: the two head
                ' station system areas plus one per module.
                varCountRead += 1

                ' This loop walks the whole grid again from row 1, separately from the Rx loop.
                ' Input and output modules mixed together in the grid still end up in their own
                ' sections.
                For i = 1 To SliceIO_Main.ModuleInfo.Rows.Count - 1

                    ' This pass recognises only the four output branches below. Input and word
                    ' modules fall through without using a number.
                    Dim XmlModuleName As String = SliceIO_Main.Module_Selected(i).XML_Name

                    ' The four-point output module, in either form. Its data type holds four DO
                    ' bits, four single system bits and an eight-bit system array.
                    If XmlModuleName = "NZ2FTS4_4TE" Or XmlModuleName = "NZ2FTS4_4T" Then
                        ' As in Rx, each call writes one member for row i at the current number.
                        monfic.WriteLine(NZ2FTS4_4TE_Data(varCountRead, i))
                        ' Each write is followed by one increment, which keeps the Ry numbers
                        ' consecutive.
                        varCountRead += 1
                    ElseIf XmlModuleName = "NZ2FTS2_8TE" Or XmlModuleName = "NZ2FTS2_8T" Then
                        ' The eight-point output module, in either form, shares one writer.
                        monfic.WriteLine(NZ2FTS2_8TE_Data(varCountRead, i))
                        ' The counter moves on to the next free number.
                        varCountRead += 1
                    ElseIf XmlModuleName = "NZ2FTS1_16TE" Or XmlModuleName = "NZ2FTS1_16T" Then
                        ' The sixteen-point output module, in either form. Its data type is
                        ' sixteen DO bits with no system array.
                        monfic.WriteLine(NZ2FTS1_16TE_Data(varCountRead, i))
                        ' Same pairing of one write with one increment.
                        varCountRead += 1
                    ElseIf XmlModuleName = "NZ2FTS3_4R" Then
                        ' NZ2FTS3_4R has no E form, so one name matches it. Its data type has the
                        ' same 4+4+8 bit layout as the four-point output type.
                        monfic.WriteLine(NZ2FTS3_4R_Data(varCountRead, i))
                        ' After the last matched row, the counter holds the number of the closing
                        ' Ry system area.
                        varCountRead += 1
                    End If

                Next i

                ' This is the closing Ry member. Its label counterpart is
                ' Global_System_Area_HeadStation_Ry_2, written at the end of the Ry label block.
                monfic.WriteLine(System_Area_HeadStation_Ry2(varCountRead))
                ' After the closing system area, the counter is one past the last Ry member. RWr
                ' numbering starts there.
                varCountRead += 1


            End If

            ' RWr is numbered after Rx and Ry. Example: Rx with one input module uses members 1 to
            ' 3, and Ry with one output module uses 4 to 6. The RWr system area is then member 7
            ' and status word 2 is member 8.
            If checkStatusRWr = True Then


                ' RWr opens with the head station system area, followed by status word 2, whose
                ' type depends on the head module.
                monfic.WriteLine(System_Area_HeadStation_RWr(varCountRead))
                ' The counter now holds the number set aside for status word 2.
                varCountRead += 1
                ' Only NZ2FT-GN and NZ2FT-BT are handled. For any other head module name, no
                ' status word member is written in this section.
                Select Case SliceIO_Main.HeadModuleName
                    ' For NZ2FT-GN, the TSN variant of status word 2 is written at that number.
                    Case "NZ2FT-GN"
                        ' Only the member number is passed here, with no row index, unlike the
                        ' module writers.
                        monfic.WriteLine(Status_Word_HeadStation_RWr_TSN(varCountRead))
                    ' For NZ2FT-BT, the CC-Link variant is written at the same number instead. The
                    ' two cases exclude each other, so at most one status word member appears.
                    Case "NZ2FT-BT"
                        ' Same single argument as the TSN writer. The two variants differ only in
                        ' members 5 and 6 of their data types.
                        monfic.WriteLine(Status_Word_HeadStation_RWr_CCLINK(varCountRead))
                End Select

                ' This increment runs even when neither head module case matched. With an
                ' unrecognised head module name, one member number is therefore used up with no
                ' member written for it.
                varCountRead += 1

                ' The RWr module pass keeps row order. A module with only a write half, such as
                ' NZ2FTS_60DA4, is passed over here and uses no RWr number.
                For i = 1 To SliceIO_Main.ModuleInfo.Rows.Count - 1

                    ' Only the six branches below are recognised here. Bit-section modules fall
                    ' through without a number.
                    Dim XmlModuleName As String = SliceIO_Main.Module_Selected(i).XML_Name

                    ' NZ2FTS_D62P2 and NZ2FT_C24 appear here with their read writers. Their write
                    ' halves are handled in the RWw block, so each of these modules produces two
                    ' members, two data types and two labels.
                    If XmlModuleName = "NZ2FTS_60AD4" Then
                        ' The four-channel analog input module writes one member for row i. Its
                        ' data type is four INT values.
                        monfic.WriteLine(NZ2FTS_60AD4_Data(varCountRead, i))
                        ' One increment per written member, as in the bit sections.
                        varCountRead += 1
                    ElseIf XmlModuleName = "NZ2FTS_60RD4" Then
                        ' The four-channel RTD module, whose data type is four INT values.
                        monfic.WriteLine(NZ2FTS_60RD4_Data(varCountRead, i))
                        ' The counter moves to the next free RWr number.
                        varCountRead += 1
                    ElseIf XmlModuleName = "NZ2FTS_60TD4" Then
                        ' The four-channel thermocouple module, also four INT values in its data
                        ' type.
                        monfic.WriteLine(NZ2FTS_60TD4_Data(varCountRead, i))
                        ' Same pairing of write and increment.
                        varCountRead += 1
                    ElseIf XmlModuleName = "NZ2FTS_D62P2" Then
                        ' NZ2FTS_D62P2 writes its read half here. Its data type holds two DINT
                        ' counter values and then 16 status bits per counter.
                        monfic.WriteLine(NZ2FTS_D62P2_DataRead(varCountRead, i))
                        ' This row is visited again in the RWw pass, where it takes a second,
                        ' separate number.
                        varCountRead += 1
                    ElseIf XmlModuleName = "NZ2FTS_D66D1" Then
                        ' NZ2FTS_D66D1 has only a read half: one DINT encoder value and one WORD.
                        monfic.WriteLine(NZ2FTS_D66D1_Data(varCountRead, i))
                        ' The counter moves on after the encoder member.
                        varCountRead += 1
                    ElseIf XmlModuleName = "NZ2FT_C24" Then
                        ' The read half of NZ2FT_C24, which matches the NZ2FT_C24_Process_Data_RWr
                        ' type of 16 bits plus seven INT words.
                        monfic.WriteLine(NZ2FT_C24_DataRead(varCountRead, i))
                        ' After the last matched row, the counter holds the first RWw number.
                        varCountRead += 1
                    End If
                Next i

            End If

            ' RWw numbering continues after RWr. Example: if RWr leaves the counter at 10, the RWw
            ' system area is member 10 and the first write module is member 11.
            If checkStatusRWw = True Then

                ' RWw has no status word. It holds the head station system area, then the write
                ' halves of the modules that output words, in row order.
                monfic.WriteLine(System_Area_HeadStation_RWw(varCountRead))
                ' With k matched write rows, the RWw block uses 1 + k members: the system area
                ' plus one per module.
                varCountRead += 1

                ' A row holding NZ2FTS_D62P2 or NZ2FT_C24 is visited here a second time with a
                ' different writer. The same row index i therefore appears in two members, one per
                ' word section.
                For i = 1 To SliceIO_Main.ModuleInfo.Rows.Count - 1

                    ' Only the three write branches below are recognised in this pass.
                    Dim XmlModuleName As String = SliceIO_Main.Module_Selected(i).XML_Name

                    ' NZ2FTS_60DA4 appears only in this pass, never under RWr.
                    If XmlModuleName = "NZ2FTS_60DA4" Then
                        ' One member for row i at the current number.
                        monfic.WriteLine(NZ2FTS_60DA4_Data(varCountRead, i))
                        ' One increment per write keeps the RWw numbers consecutive.
                        varCountRead += 1
                    ElseIf XmlModuleName = "NZ2FTS_D62P2" Then
                        ' The write half of NZ2FTS_D62P2. It pairs with the read half written
                        ' under RWr for the same row i.
                        monfic.WriteLine(NZ2FTS_D62P2_DataWrite(varCountRead, i))
                        ' The counter moves on after the write half.
                        varCountRead += 1
                    ElseIf XmlModuleName = "NZ2FT_C24" Then
                        ' The write half of NZ2FT_C24, matching the NZ2FT_C24_Process_Data_RWw
                        ' type.
                        monfic.WriteLine(NZ2FT_C24_DataWrite(varCountRead, i))
                        ' After this the counter is no longer used. Nothing below reads
                        ' varCountRead.
                        varCountRead += 1
                    End If

                Next i

            End If
            '-----------

            'End of the structures file
            monfic.WriteLine("</struct>")
            ' This closes the struct opened by HeaderStructure. str_Footer then adds the
            ' modification time and closes that dataType. Every member writer above must have run
            ' before these lines, and the data types below must come after them.
            monfic.WriteLine("</baseType>")
            ' str_Footer ends with the closing dataType tag. After this line the structure type is
            ' complete, and the module data types that follow sit next to it, not inside it.
            monfic.WriteLine(str_Footer)

            'This part of code gives the dataTypes of all Modules involved for Rx,Ry,RWr and RWw
            '----------
            ' A module type present twice is declared once: each type's text is written the first
            ' time only.
            Dim DataTypesWritten As New HashSet(Of String)
            ' Data types are written under the same four flags as the members. A type is declared
            ' only when its section exists and a row of that module type is present in the grid.
            If checkStatusRx = True Then
                ' The Rx head station types are written once per export, under the same flag as
                ' the Rx members, before the per-module types.
                monfic.WriteLine(str_SW1Rx)
                ' str_SASRx is written once within Rx, however many input modules there are, and
                ' outside the set of written types.
                monfic.WriteLine(str_SASRx)
                ' One data type is written per module type, at its first row in row order.
                For i = 1 To SliceIO_Main.ModuleInfo.Rows.Count - 1
                    ' The set is keyed by the whole literal text. The E and non-E forms of a
                    ' module point to the same string, so rows of NZ2FTS4_4D and NZ2FTS4_4DE both
                    ' add the same key.
                    Dim XmlModuleName As String = SliceIO_Main.Module_Selected(i).XML_Name
                    ' Example: rows 2 and 5 both hold NZ2FTS4_4D. At row 2, Add returns True and
                    ' the type is written. At row 5, Add returns False and nothing is written.
                    If XmlModuleName = "NZ2FTS4_4DE" Or XmlModuleName = "NZ2FTS4_4D" Then
                        ' The E and non-E forms share one data type, whose name carries "(E)".
                        If DataTypesWritten.Add(Dttp_NZ2FTS4_4DE) Then monfic.WriteLine(Dttp_NZ2FTS4_4DE)
                    ElseIf XmlModuleName = "NZ2FTS3_8DE" Or XmlModuleName = "NZ2FTS3_8D" Then
                        ' Add both checks and records the key in one call, so the test and the
                        ' marking cannot get out of step.
                        If DataTypesWritten.Add(Dttp_NZ2FTS3_8DE) Then monfic.WriteLine(Dttp_NZ2FTS3_8DE)
                    ElseIf XmlModuleName = "NZ2FTS1_16DE" Or XmlModuleName = "NZ2FTS1_16D" Then
                        ' The sixteen-point input type is written at its first matching row.
                        If DataTypesWritten.Add(Dttp_NZ2FTS1_16DE) Then monfic.WriteLine(Dttp_NZ2FTS1_16DE)
                    ElseIf XmlModuleName = "NZ2FTS2_4A" Then
                        ' NZ2FTS2_4A has its own declaration even though its layout matches the
                        ' four-point input type, because the two dataType names differ.
                        If DataTypesWritten.Add(Dttp_NZ2FTS2_4A) Then monfic.WriteLine(Dttp_NZ2FTS2_4A)
                    End If
                Next i
            End If

            ' The Ry types follow the Rx types. A grid with no output modules writes neither
            ' str_SASRy nor any output type.
            If checkStatusRy = True Then
                ' str_SASRy is written once whenever Ry exists, outside the set of written types.
                monfic.WriteLine(str_SASRy)
                ' The same row walk and branches as the Ry member pass, so each output module type
                ' present gets one declaration.
                For i = 1 To SliceIO_Main.ModuleInfo.Rows.Count - 1
                    ' The name is read again for this pass.
                    Dim XmlModuleName As String = SliceIO_Main.Module_Selected(i).XML_Name
                    ' The four-point output module, in either form.
                    If XmlModuleName = "NZ2FTS4_4TE" Or XmlModuleName = "NZ2FTS4_4T" Then
                        ' Both forms share one key, so a mix of E and non-E rows still gives a
                        ' single declaration.
                        If DataTypesWritten.Add(Dttp_NZ2FTS4_4TE) Then monfic.WriteLine(Dttp_NZ2FTS4_4TE)
                    ElseIf XmlModuleName = "NZ2FTS2_8TE" Or XmlModuleName = "NZ2FTS2_8T" Then
                        ' The eight-point output type, written at its first matching row.
                        If DataTypesWritten.Add(Dttp_NZ2FTS2_8TE) Then monfic.WriteLine(Dttp_NZ2FTS2_8TE)
                    ElseIf XmlModuleName = "NZ2FTS1_16TE" Or XmlModuleName = "NZ2FTS1_16T" Then
                        ' The sixteen-point output type, written at its first matching row.
                        If DataTypesWritten.Add(Dttp_NZ2FTS1_16TE) Then monfic.WriteLine(Dttp_NZ2FTS1_16TE)
                    ElseIf XmlModuleName = "NZ2FTS3_4R" Then
                        ' NZ2FTS3_4R has its own declaration, separate from the four-point output
                        ' type.
                        If DataTypesWritten.Add(Dttp_NZ2FTS3_4R) Then monfic.WriteLine(Dttp_NZ2FTS3_4R)
                    End If
                Next i
            End If

            If checkStatusRWr = True Then
                ' The status word type is chosen by the same head module test as its member, so
                ' the member and its declaration come from one choice. A head module name matching
                ' neither case writes neither of them.
                monfic.WriteLine(str_SASRWr)
                ' HeadModuleName is a single value, so at most one of the two status word types is
                ' written per export, never both.
                Select Case SliceIO_Main.HeadModuleName
                    Case "NZ2FT-GN" 'TSN Type
                        ' The TSN variant, whose members 5 and 6 are the setting status bits.
                        monfic.WriteLine(str_SW2Rwr_TSN)
                    Case "NZ2FT-BT" 'CCLink Type
                        ' The CC-Link variant, whose members 5 and 6 are plain error bits.
                        monfic.WriteLine(str_SW2Rwr_CCLink)
                End Select



                ' The set is shared across all sections, but the word-section literals differ from
                ' every bit-section literal. In practice it only removes repeats of the same word
                ' module type.
                For i = 1 To SliceIO_Main.ModuleInfo.Rows.Count - 1
                    ' The name is read again for the RWr declarations.
                    Dim XmlModuleName As String = SliceIO_Main.Module_Selected(i).XML_Name
                    ' The analog input type is declared once, whatever the number of NZ2FTS_60AD4
                    ' rows.
                    If XmlModuleName = "NZ2FTS_60AD4" Then
                        ' The first row writes the type, and later rows find the key already
                        ' present.
                        If DataTypesWritten.Add(Dttp_NZ2FTS_60AD4) Then monfic.WriteLine(Dttp_NZ2FTS_60AD4)
                    ElseIf XmlModuleName = "NZ2FTS_60RD4" Then
                        ' The RTD type, written at its first matching row.
                        If DataTypesWritten.Add(Dttp_NZ2FTS_60RD4) Then monfic.WriteLine(Dttp_NZ2FTS_60RD4)
                    ElseIf XmlModuleName = "NZ2FTS_60TD4" Then
                        ' The thermocouple type, written at its first matching row.
                        If DataTypesWritten.Add(Dttp_NZ2FTS_60TD4) Then monfic.WriteLine(Dttp_NZ2FTS_60TD4)
                    ElseIf XmlModuleName = "NZ2FTS_D62P2" Then
                        ' Only the read type of NZ2FTS_D62P2 is written here. Its write type is
                        ' written in the RWw block.
                        If DataTypesWritten.Add(Dttp_NZ2FTS_D62P2_RWr) Then monfic.WriteLine(Dttp_NZ2FTS_D62P2_RWr)
                    ElseIf XmlModuleName = "NZ2FTS_D66D1" Then
                        ' The encoder type, written at its first matching row.
                        If DataTypesWritten.Add(Dttp_NZ2FTS_D66D1) Then monfic.WriteLine(Dttp_NZ2FTS_D66D1)
                    ElseIf XmlModuleName = "NZ2FT_C24" Then
                        ' Only the read type of NZ2FT_C24 is written here. Its write type is
                        ' written in the RWw block.
                        If DataTypesWritten.Add(Dttp_NZ2FT_C24_RWr) Then monfic.WriteLine(Dttp_NZ2FT_C24_RWr)
                    End If
                Next i
            End If

            If checkStatusRWw = True Then
                ' The RWw head station system area type comes first, then the write types of the
                ' modules in row order.
                monfic.WriteLine(str_SASRWw)
                ' The same shared set applies here, so a second NZ2FTS_60DA4 row adds nothing.
                For i = 1 To SliceIO_Main.ModuleInfo.Rows.Count - 1
                    ' The name is read again for the RWw declarations.
                    Dim XmlModuleName As String = SliceIO_Main.Module_Selected(i).XML_Name
                    ' Only these three module types have write types.
                    If XmlModuleName = "NZ2FTS_60DA4" Then
                        ' The analog output type holds four INT values.
                        If DataTypesWritten.Add(Dttp_NZ2FTS_60DA4) Then monfic.WriteLine(Dttp_NZ2FTS_60DA4)
                    ElseIf XmlModuleName = "NZ2FTS_D62P2" Then
                        ' The D62P2 write type is keyed separately from its read type, so both are
                        ' declared once each.
                        If DataTypesWritten.Add(Dttp_NZ2FTS_D62P2_RWw) Then monfic.WriteLine(Dttp_NZ2FTS_D62P2_RWw)
                    ElseIf XmlModuleName = "NZ2FT_C24" Then
                        ' The C24 write type is also a separate key from its read type.
                        If DataTypesWritten.Add(Dttp_NZ2FT_C24_RWw) Then monfic.WriteLine(Dttp_NZ2FT_C24_RWw)
                    End If
                Next i
            End If

            'End of dataTypes 
            monfic.WriteLine(" </dataTypes>")
            '--------------

            'Start of Global and Local Labels
            monfic.WriteLine(Global_Header(Global_Label_Groupe_Name.Text, Global_Label_Name.Text, SDT_Name.Text, VariableLineNumber_Text.Text))

            ' The label pass repeats the section order and the member order used above. Every
            ' label in a section gets that section's device type and start address exactly as
            ' typed on the form. Module labels receive the row index i, not the running member
            ' number.
            If checkStatusRx = True Then
                ' The status word label opens the Rx labels, matching the member order above.
                monfic.WriteLine(Global_StatusWord_HeadStation_Rx(RxDeviceType.Text, RxStartAddress.Text, 16))
                ' The Rx label pass walks the same rows and branches as the Rx member pass, so
                ' this section gets one label per member, in the same order.
                For i = 1 To SliceIO_Main.ModuleInfo.Rows.Count - 1
                    ' The name is read again for the label pass.
                    Dim XmlModuleName As String = SliceIO_Main.Module_Selected(i).XML_Name
                    ' The four-point input module, in either form.
                    If XmlModuleName = "NZ2FTS4_4DE" Or XmlModuleName = "NZ2FTS4_4D" Then
                        ' Each module label receives the device type and start address text
                        ' unchanged, the constant 150 and the row index i. How these become a
                        ' device assignment is left to the writer.
                        monfic.WriteLine(Global_NZ2FTS4_4DE_Rx(RxDeviceType.Text, RxStartAddress.Text, 150, i))
                    ElseIf XmlModuleName = "NZ2FTS3_8DE" Or XmlModuleName = "NZ2FTS3_8D" Then
                        ' The eight-point input label, with the same arguments as the other Rx
                        ' module labels.
                        monfic.WriteLine(Global_NZ2FTS3_8DE_Rx(RxDeviceType.Text, RxStartAddress.Text, 150, i))
                    ElseIf XmlModuleName = "NZ2FTS1_16DE" Or XmlModuleName = "NZ2FTS1_16D" Then
                        ' The sixteen-point input label.
                        monfic.WriteLine(Global_NZ2FTS1_16DE_Rx(RxDeviceType.Text, RxStartAddress.Text, 150, i))
                    ElseIf XmlModuleName = "NZ2FTS2_4A" Then
                        ' The NZ2FTS2_4A label.
                        monfic.WriteLine(Global_NZ2FTS2_4A_Rx(RxDeviceType.Text, RxStartAddress.Text, 150, i))
                    End If
                Next i

                ' The system area label closes the Rx labels, after every input module label.
                monfic.WriteLine(Global_System_Area_HeadStation_Rx(RxDeviceType.Text, RxStartAddress.Text, 16))
            End If

            ' The Ry labels use the Ry device type and start address text boxes, not the Rx ones.
            If checkStatusRy = True Then
                ' The Ry labels follow the Ry member order: a system area, the output modules,
                ' then the second system area.
                monfic.WriteLine(Global_System_Area_HeadStation_Ry(RyDeviceType.Text, RyStartAddress.Text, 16))
                ' Same row walk as the Ry member pass.
                For i = 1 To SliceIO_Main.ModuleInfo.Rows.Count - 1

                    ' The name is read again for the Ry labels.
                    Dim XmlModuleName As String = SliceIO_Main.Module_Selected(i).XML_Name

                    ' The four-point output module, in either form.
                    If XmlModuleName = "NZ2FTS4_4TE" Or XmlModuleName = "NZ2FTS4_4T" Then
                        ' Ry module labels receive the Ry text boxes, 150 and the row index i.
                        monfic.WriteLine(Global_NZ2FTS4_4TE_Ry(RyDeviceType.Text, RyStartAddress.Text, 150, i))
                    ElseIf XmlModuleName = "NZ2FTS2_8TE" Or XmlModuleName = "NZ2FTS2_8T" Then
                        ' The eight-point output label.
                        monfic.WriteLine(Global_NZ2FTS2_8TE_Ry(RyDeviceType.Text, RyStartAddress.Text, 150, i))
                    ElseIf XmlModuleName = "NZ2FTS1_16TE" Or XmlModuleName = "NZ2FTS1_16T" Then
                        ' The sixteen-point output label.
                        monfic.WriteLine(Global_NZ2FTS1_16TE_Ry(RyDeviceType.Text, RyStartAddress.Text, 150, i))
                    ElseIf XmlModuleName = "NZ2FTS3_4R" Then
                        ' The NZ2FTS3_4R label.
                        monfic.WriteLine(Global_NZ2FTS3_4R_Ry(RyDeviceType.Text, RyStartAddress.Text, 150, i))
                    End If

                Next i
                ' The closing Ry system area label receives 150, while the opening one receives
                ' 16. Both constants are passed to the writers unchanged.
                monfic.WriteLine(Global_System_Area_HeadStation_Ry_2(RyDeviceType.Text, RyStartAddress.Text, 150))
            End If


            ' This is the same head module choice as in the member and data type passes. With an
            ' unmatched name no status word label is written, so all three passes agree.
            If checkStatusRWr = True Then
                ' The RWr labels follow the RWr member order: the system area, the status word,
                ' then the modules.
                monfic.WriteLine(Global_System_Area_HeadStation_RWr(RWrDeviceType.Text, RWrStartAddress.Text, 150))
                ' This is the same two-way choice on HeadModuleName. The NZ2FT-GN case calls the
                ' writer whose name carries both CCLink and TSN.
                Select Case SliceIO_Main.HeadModuleName
                    ' NZ2FT-GN selects the TSN status word label, in line with the TSN member and
                    ' data type.
                    Case "NZ2FT-GN" 'Means it is a TSN Connexion
                        ' This label receives the RWr text boxes and 150, with no row index.
                        monfic.WriteLine(Global_Status_Word_HeadStation_RWr_CCLink_TSN(RWrDeviceType.Text, RWrStartAddress.Text, 150))
                    ' NZ2FT-BT selects the CC-Link status word label.
                    Case "NZ2FT-BT" 'Means that it is a CCLink Connexion
                        ' Same arguments as the TSN label.
                        monfic.WriteLine(Global_Status_Word_HeadStation_RWr_CCLink(RWrDeviceType.Text, RWrStartAddress.Text, 150))
                End Select

                ' RWr module labels receive 160, unlike the 150 used for the module labels of the
                ' bit sections.
                For i = 1 To SliceIO_Main.ModuleInfo.Rows.Count - 1
                    ' The name is read again for the RWr labels.
                    Dim XmlModuleName As String = SliceIO_Main.Module_Selected(i).XML_Name
                    ' The analog input label.
                    If XmlModuleName = "NZ2FTS_60AD4" Then
                        ' It receives the RWr device type and start address, 160 and the row index
                        ' i.
                        monfic.WriteLine(Global_NZ2FTS_60AD4_RWr(RWrDeviceType.Text, RWrStartAddress.Text, 160, i))
                    ElseIf XmlModuleName = "NZ2FTS_60RD4" Then
                        ' The RTD label.
                        monfic.WriteLine(Global_NZ2FTS_60RD4_RWr(RWrDeviceType.Text, RWrStartAddress.Text, 160, i))
                    ElseIf XmlModuleName = "NZ2FTS_60TD4" Then
                        ' The thermocouple label.
                        monfic.WriteLine(Global_NZ2FTS_60TD4_RWr(RWrDeviceType.Text, RWrStartAddress.Text, 160, i))
                    ElseIf XmlModuleName = "NZ2FTS_D62P2" Then
                        ' The read-half label of NZ2FTS_D62P2. The same row gets a second label in
                        ' the RWw pass.
                        monfic.WriteLine(Global_NZ2FTS_D62P2_RWr(RWrDeviceType.Text, RWrStartAddress.Text, 160, i))
                    ElseIf XmlModuleName = "NZ2FTS_D66D1" Then
                        ' The encoder label.
                        monfic.WriteLine(Global_NZ2FTS_D66D1_RWr(RWrDeviceType.Text, RWrStartAddress.Text, 160, i))
                    ElseIf XmlModuleName = "NZ2FT_C24" Then
                        ' The read-half label of NZ2FT_C24.
                        monfic.WriteLine(Global_NZ2FT_C24_RWr(RWrDeviceType.Text, RWrStartAddress.Text, 160, i))
                    End If
                Next i
            End If

            ' The RWw labels use the RWw device type and start address text boxes.
            If checkStatusRWw = True Then
                ' The RWw labels follow the RWw member order: the system area, then the modules.
                monfic.WriteLine(Global_System_Area_HeadStation_RWw(RWwDeviceType.Text, RWwStartAddress.Text, 150))
                ' The row walk matches the RWw member pass, so the labels line up one for one with
                ' the RWw members.
                For i = 1 To SliceIO_Main.ModuleInfo.Rows.Count - 1
                    ' The name is read again for the RWw labels.
                    Dim XmlModuleName As String = SliceIO_Main.Module_Selected(i).XML_Name
                    ' Only these three module types have RWw labels.
                    If XmlModuleName = "NZ2FTS_60DA4" Then
                        ' The analog output label receives the RWw text boxes, 160 and the row
                        ' index i.
                        monfic.WriteLine(Global_NZ2FTS_60DA4_RWw(RWwDeviceType.Text, RWwStartAddress.Text, 160, i))
                    ElseIf XmlModuleName = "NZ2FTS_D62P2" Then
                        ' The write-half label of NZ2FTS_D62P2, paired with its RWr label for the
                        ' same row.
                        monfic.WriteLine(Global_NZ2FTS_D62P2_RWw(RWwDeviceType.Text, RWwStartAddress.Text, 160, i))
                    ElseIf XmlModuleName = "NZ2FT_C24" Then
                        ' The write-half label of NZ2FT_C24.
                        monfic.WriteLine(Global_NZ2FT_C24_RWw(RWwDeviceType.Text, RWwStartAddress.Text, 160, i))

                    End If
                Next i

            End If

            'End of labels part
            monfic.WriteLine(str_Variables)
            '---------

        End If

        ' Close flushes the buffered text and releases the file. Until this runs, the file on disk
        ' may be incomplete and stays held open by this writer.
        monfic.Close()
        ' The form closes before the message box appears. The message is shown whatever was
        ' exported, including an empty file when the grid had no rows.
        Close()
        ' Each vbCr starts a new line in the message box, and the leading spaces only pad those
        ' lines. The arrow-separated text names a menu path to follow for the import, not a file
        ' path.
        MsgBox("                                    XML File saved !" & vbCr & "                 Please import the file from GX Works 3" & vbCr & "<Project>=>  <Open Other Format File>=> <XML Format>", MsgBoxStyle.Information)

    End Sub
End Class
