' A Windows Forms main window that holds one Module_Consumption reference per module kind, plus
' fixed-size arrays of picture boxes, module entries and counters, along with running and maximum
' memory totals. The constructor builds the designer controls and then installs a process-wide
' PdfSharp font resolver. The Load event then hands further setup to Initialisation_Data, so that
' routine runs only after both of those steps have finished.
Imports System.ComponentModel
Imports System.Windows.Forms.DataGridViewColumnSortMode
Imports System.Xml.Serialization

Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf



<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SliceIO_Main
    Inherits System.Windows.Forms.Form

    'Variable Class Module

    Dim NZ2FT_PBV As Module_Consumption
    Dim NZ2FT_MT As Module_Consumption
    Dim NZ2FT_EIP As Module_Consumption
    Dim NZ2FT_GN As Module_Consumption
    Dim NZ2FT_PN As Module_Consumption
    Dim NZ2FT_BT As Module_Consumption
    Dim NZ2FTS4_4DE As Module_Consumption
    Dim NZ2FTS3_8DE As Module_Consumption
    Dim NZ2FTS1_16DE As Module_Consumption
    Dim NZ2FTS4_4TE As Module_Consumption
    Dim NZ2FTS2_8TE As Module_Consumption
    Dim NZ2FTS1_16TE As Module_Consumption
    Dim NZ2FTS_60AD4 As Module_Consumption
    Dim NZ2FTS_60DA4 As Module_Consumption
    Dim NZ2FTS_60RD4 As Module_Consumption
    Dim NZ2FTS_D62P2 As Module_Consumption
    Dim NZ2FTS_D66D1 As Module_Consumption
    Dim NZ2FTPDI As Module_Consumption
    Dim NZ2FTPDO As Module_Consumption
    Dim NO_MODULE As Module_Consumption
    Dim NZ2FTS2_4A As Module_Consumption
    Dim NZ2FTS4_4D As Module_Consumption
    Dim NZ2FTS3_8D As Module_Consumption
    Dim NZ2FTS1_16D As Module_Consumption
    Dim NZ2FTS4_4T As Module_Consumption
    Dim NZ2FTS2_8T As Module_Consumption
    Dim NZ2FTS1_16T As Module_Consumption
    Dim NZ2FTS3_4R As Module_Consumption
    Dim NZ2FTS_60TD4 As Module_Consumption
    Dim NZ2FT_C24 As Module_Consumption
    ''' <summary>
    ''' MaxSize must stay declared before the arrays below, because instance field initializers run
    ''' in declaration order; since VB array bounds are inclusive, each of those arrays gets 81
    ''' slots, indices 0 to 80.
    ''' </summary>
    Dim MaxSize = 80
    Dim nom
    Public HeadModuleName As String

    Dim TOOLTIP_Header As New System.Windows.Forms.ToolTip
    Dim TOOLTIP_Module As New System.Windows.Forms.ToolTip

    Public grille(MaxSize) As PictureBox
    Dim MODULE_Tab(MaxSize) As Module_Consumption

    Dim Compteur_Module As Integer

    Dim Emplacement_Module_X As Integer

    Dim Index_Module As Integer

    ''' <summary>
    ''' These two arrays are sized the same as grille and MODULE_Tab, so a single index can address
    ''' all four arrays.
    ''' </summary>
    Dim NZ2FTPD_Occurence(MaxSize) As Integer
    Dim NZ2FTPD_Type(MaxSize) As Integer

    Dim Jeton_Info As Boolean

    Dim jeton_text_Alert As Boolean

    Dim Close_Detection As Boolean

    Dim BT_Memory_Size_Rx_Total As Integer
    Dim BT_Memory_Size_Ry_Total As Integer
    Dim BT_Memory_Size_RWr_Total As Integer
    Dim BT_Memory_Size_RWw_Total As Integer

    Dim BT_Memory_MAX_Size_Rx_Total As Integer
    Dim BT_Memory_MAX_Size_Ry_Total As Integer
    Dim BT_Memory_MAX_Size_RWr_Total As Integer
    Dim BT_Memory_MAX_Size_RWw_Total As Integer

    Dim result_Exit As DialogResult

    Public Memory_Size_Rx As Integer
    Public Memory_Size_Ry As Integer
    Public Memory_Size_RWr As Integer
    Public Memory_Size_RWw As Integer

    'Requise par le Concepteur Windows Form

    Public Sub New()
        InitializeComponent()
        ' FontResolver is a static PdfSharp setting, so this assignment applies to all PdfSharp
        ' text rendering in the process, not only to this form.
        PdfSharp.Fonts.GlobalFontSettings.FontResolver = DejaVuFontResolver.Instance
    End Sub

    Private Sub SliceIO_Main_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Call Initialisation_Data()
    End Sub
End Class
