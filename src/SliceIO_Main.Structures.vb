' Holds three data-only structures nested in the form class: a per-module record of integer and
' string fields grouped by fieldbus, a pair of position integers, and a product line carrying a
' quantity. No methods are declared here, so all filling and reading of these fields happens in
' other members of the class.
Partial Public Class SliceIO_Main
    Inherits System.Windows.Forms.Form
#Region "Structure"
    ''' <summary>
    ''' Being a Structure, assigning a value copies every field, so edits to a copy taken from a
    ''' collection do not reach the stored element. Unset integers are 0 and unset strings are
    ''' Nothing.
    ''' </summary>
    Public Structure Module_Consumption
        Public I_sys As Integer
        Public I_in As Integer
        Public I_out As Integer
        Public I_s As Integer
        Public I_l As Integer
        Public Module_Type As Integer
        Public Defaut_Value_IN As Integer
        Public Defaut_Value_OUT As Integer
        Public Article_Number As String
        Public Module_Name As String
        Public Module_Designation As String
        Public Complete_Designation As String
        Public Setting_Data_Profibus As Integer
        Public Parameter_Profibus As Integer
        Public Diagnostic_Data_Profibus As Integer
        Public Input_Process_Data_Profibus As Integer
        Public Output_Process_Data_Profibus As Integer

        Public Setting_Data_ModbusTCP As Integer
        Public Parameter_ModbusTCP As Integer
        Public Diagnostic_Data_ModbusTCP As Integer
        Public Input_Process_Data_ModbusTCP As Integer
        Public Output_Process_Data_ModbusTCP As Integer
        ''' <summary>
        ''' The Modbus TCP group is the only one with W-prefixed input and output fields in addition
        ''' to the plain input and output pair.
        ''' </summary>
        Public WInput_Process_Data_ModbusTCP As Integer
        Public WOutput_Process_Data_ModbusTCP As Integer

        Public Setting_Data_EIP As Integer
        Public Parameter_EIP As Integer
        Public Diagnostic_Data_EIP As Integer
        Public Input_Process_Data_EIP As Integer
        Public Output_Process_Data_EIP As Integer
        Public Lenght As Integer

        Public Setting_Data_TSN As Integer
        Public Parameter_TSN As Integer
        Public Diagnostic_Data_TSN As Integer
        Public Process_Data_RX As Integer
        Public Process_Data_RY As Integer
        Public Process_Data_RWr As Integer
        Public Process_Data_RWw As Integer
        Public Module_Type_TSN As Integer


        Public Setting_Data_BT As Integer
        Public Parameter_BT As Integer
        Public Diagnostic_Data_BT As Integer
        Public Module_Type_BT As Integer

        Public Setting_DataProfinet As Integer
        Public ParameterProfinet As Integer
        Public Diagnostic_DataProfinet As Integer
        Public Input_Process_DataProfinet As Integer
        Public Output_Process_DataProfinet As Integer

        Public XML_Name As String
    End Structure
    ''' <summary>
    ''' Both integers default to 0, so an unassigned instance cannot be told apart from one
    ''' explicitly set to position zero.
    ''' </summary>
    Public Structure Position_Occupee
        Public Position_Expended_Cycle As Integer
        Public Position_Occuped_station As Integer
    End Structure
    ''' <summary>
    ''' Repeats the four descriptive string fields of Module_Consumption and adds Quantity.
    ''' </summary>
    Public Structure Product_Information
        Public Article_Number As String
        Public Module_Name As String
        Public Module_Designation As String
        Public Complete_Designation As String
        Public Quantity As Integer
    End Structure
#End Region
End Class
