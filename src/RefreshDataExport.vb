' Holds the state of a partial form class, namely sizes, offsets, text values and check flags for
' the Rx, Ry, RWr and RWw areas, with a constructor that builds the designer controls.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp


Partial Public Class RefreshDataExport
    Dim Memory_Size_Rx As Integer = 0
    Dim Memory_Size_Ry As Integer = 0
    Dim Memory_Size_RWr As Integer = 0
    Dim Memory_Size_RWw As Integer = 0

    'Addapteur PLC
    Dim OffsetRx As Integer = 0
    Dim OffsetRxOctal As Integer = 0
    Dim OffsetRyOctal As Integer = 0
    Dim OffsetRy As Integer = 0
    Dim OffsetRWr As Integer = 0
    Dim OffsetRWw As Integer = 0

    ''' <summary>
    ''' These strings start as Nothing, so readers must handle a null value.
    ''' </summary>
    Dim Rx As String = Nothing
    Dim Ry As String = Nothing
    Dim RWr As String = Nothing
    Dim RWw As String = Nothing

    ''' <summary>
    ''' These flags are not initialised, so they start as False.
    ''' </summary>
    Dim checkStatusRx As Boolean
        Dim checkStatusRy As Boolean
        Dim checkStatusRWr As Boolean
        Dim checkStatusRWw As Boolean

    ''' <summary>
    ''' InitializeComponent runs first so the designer-created controls exist before anything uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
    End Class
