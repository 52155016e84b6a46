' Computes end addresses for four link areas (Rx, Ry, RWr, RWw) and shows them on labels, and maps
' a device type, start address and data count to the last address that count reaches. The load
' handler and CCLinkCalculation read the same four sizes from SliceIO_Main, turn each nonzero size
' into a last index (size minus one), pad it in hex and write the labels. CCLinkCalculation also
' adds the hex start address typed into each box. FinalAddressCalculationBit stands apart and
' reads only its arguments and the FX5Calculation checkbox. Option Compare Text makes its Select
' Case match device types case-insensitively.
Option Compare Text
Imports System.Data.OleDb
Imports System.Data.SqlTypes
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Partial Public Class RefreshDataExport
    Inherits System.Windows.Forms.Form

    Private Sub BP_Exit_Click(sender As Object, e As EventArgs) Handles BP_Exit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Codes 0 to 47 except 8 (backspace), 58 to 126 and 160 to 255 are replaced with Chr(0), so
    ''' digits and backspace pass; hex letters A to F fall in 58 to 126 and are replaced too, and
    ''' codes 127 to 159 are not tested.
    ''' </summary>
    Private Sub Start_Adress_KeyPress(sender As Object, e As KeyPressEventArgs)
        Dim I As Integer

        For I = 0 To 47
            If I <> 8 AndAlso e.KeyChar = Chr(I) Then
                e.KeyChar = Chr(0)
            End If
        Next

        For I = 58 To 126
            If e.KeyChar = Chr(I) Then
                e.KeyChar = Chr(0)
            End If
        Next

        For I = 160 To 255
            If e.KeyChar = Chr(I) Then
                e.KeyChar = Chr(0)
            End If
        Next

    End Sub


    Private Sub RefreshDataExport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BP_Export.Enabled = True

        ' A size of zero stays zero; any other size becomes its last index, so 256 gives 255.
        If SliceIO_Main.Memory_Size_Rx = 0 Then
            Memory_Size_Rx = 0
        Else
            Memory_Size_Rx = SliceIO_Main.Memory_Size_Rx - 1
        End If

        If SliceIO_Main.Memory_Size_Ry = 0 Then
            Memory_Size_Ry = 0
        Else
            Memory_Size_Ry = SliceIO_Main.Memory_Size_Ry - 1
        End If

        If SliceIO_Main.Memory_Size_RWr = 0 Then
            Memory_Size_RWr = 0
        Else
            Memory_Size_RWr = SliceIO_Main.Memory_Size_RWr - 1
        End If

        If SliceIO_Main.Memory_Size_RWw = 0 Then
            Memory_Size_RWw = 0
        Else
            Memory_Size_RWw = SliceIO_Main.Memory_Size_RWw - 1
        End If

        Rx = vbNullString
        Dim i As Integer
        ' The loop runs from the digit count to 4, adding 5 minus that count zeros, so 255 gives
        ' "FF" plus three zeros, "000FF"; a value of five or more hex digits gets no padding.
        For i = Len(Hex(Memory_Size_Rx)) To 4
            Rx = Rx + "0"
        Next
        Rx = Rx + Hex(Memory_Size_Rx)
        Ry = vbNullString
        For i = Len(Hex(Memory_Size_Ry)) To 4
            Ry = Ry + "0"
        Next
        Ry = Ry + Hex(Memory_Size_Ry)
        RWr = vbNullString
        For i = Len(Hex(Memory_Size_RWr)) To 4
            RWr = RWr + "0"
        Next
        RWr = RWr + Hex(Memory_Size_RWr)
        RWw = vbNullString
        For i = Len(Hex(Memory_Size_RWw)) To 4
            RWw = RWw + "0"
        Next
        RWw = RWw + Hex(Memory_Size_RWw)
        RxHexaLabel.Text = "-  " + Rx
        RyHexaLabel.Text = "-  " + Ry
        RWrHexaLabel.Text = "-  " + RWr
        RWwHexaLabel.Text = "-  " + RWw
    End Sub


    ''' <summary>
    ''' Returns only the last address reached, because each loop pass overwrites the result; an
    ''' unmatched device type returns the empty string set below. Counts under 16 are raised to 16,
    ''' so at least one block is always walked.
    ''' </summary>
    Private Function FinalAddressCalculationBit(DeviceType As String, DeviceStartAdress As String, Nbr_Donnees As Integer, AdressOffset As Integer) As String

        If Nbr_Donnees < 16 Then
            Nbr_Donnees = 16
        End If

        Dim NbrPlc As Integer
        Dim NbBit_MOD16 As Integer
        Dim NbBit_FX5 As Integer
        Dim Address_base10 As String

        FinalAddressCalculationBit = ""
        ' A started block counts whole, so 24 data give 2 blocks and 40 data give 3.
        NbrPlc = (Nbr_Donnees + 15) \ 16
        If NbrPlc < 0 Then
            NbrPlc = 0
        End If
        Address_base10 = DeviceStartAdress
        ' FX5 mode walks X/Y in groups of 8 bits, two groups per block, instead of one 16-bit hex
        ' block.
        If FX5Calculation.Checked Then
            NbBit_MOD16 = 7
            NbBit_FX5 = NbrPlc * 2
        Else
            NbBit_MOD16 = 15
            NbBit_FX5 = NbrPlc
        End If
        Select Case DeviceType
            Case "X", "Y"
                If FX5Calculation.Checked Then
                    For j = 0 To NbBit_FX5 - 1
                        For k = 0 To NbBit_MOD16
                            ' The start string plus numbers adds as a decimal number, and each
                            ' group steps by 10, giving octal-style addresses. Start "100" with 16
                            ' data walks 100 to 107, then 110 to 117, and returns "117".
                            FinalAddressCalculationBit = Address_base10 + k + AdressOffset

                        Next
                        Address_base10 = Address_base10 + &HA
                    Next
                Else
                    For j = 0 To NbrPlc - 1
                        For k = 0 To 15
                            ' The addresses are hex, so start "0" with 32 data gives two blocks,
                            ' "0" to "F" and "10" to "1F", and returns "1F"; a start that is not
                            ' hex raises a conversion error.
                            FinalAddressCalculationBit = Hex(CInt("&H" + Address_base10) + k + AdressOffset)
                        Next
                        Address_base10 = Hex(CInt("&H" + Address_base10) + &H10)
                    Next
                End If
            Case "B"
                For j = 0 To NbrPlc - 1
                    For k = 0 To 15
                        FinalAddressCalculationBit = Hex(CInt("&H" + Address_base10) + k + AdressOffset)
                    Next
                    Address_base10 = Hex(CInt("&H" + Address_base10) + &H10)
                Next
            Case "M", "L"
                ' Bits here are numbered one per datum in decimal, so start "100" with 20 data
                ' returns "119".
                For j = 0 To Nbr_Donnees - 1
                    FinalAddressCalculationBit = DeviceStartAdress + j + AdressOffset
                Next

            Case "D", "R", "ZR", "RD"
                For j = 0 To NbrPlc - 1
                    For k = 0 To 15
                        ' Addition binds tighter than &, so the word number is summed before
                        ' ".bit" is appended. Start "100" with 40 data covers three words and
                        ' returns "102.F".
                        FinalAddressCalculationBit = DeviceStartAdress + AdressOffset & "." & Hex(k)
                    Next
                    DeviceStartAdress = DeviceStartAdress + 1
                Next

            Case "W"
                For j = 0 To NbrPlc - 1
                    For k = 0 To 15
                        ' Words are hex and step by one per block, so start "10" with 32 data
                        ' returns "11.F".
                        FinalAddressCalculationBit = Hex(CInt("&H" + Address_base10) + AdressOffset) + "." + Hex(k)
                    Next
                    Address_base10 = Hex(CInt("&H" + Address_base10) + &H1)
                Next
        End Select

    End Function

    ''' <summary>
    ''' Works like the load handler but adds each box's hex start to its last index. An Rx size of
    ''' 64 with start "100" gives &amp;H3F + &amp;H100 = "0013F".
    ''' </summary>
    Private Sub CCLinkCalculation()

        If SliceIO_Main.Memory_Size_Rx = 0 Then
            Memory_Size_Rx = 0
        Else
            Memory_Size_Rx = SliceIO_Main.Memory_Size_Rx - 1
        End If

        If SliceIO_Main.Memory_Size_Ry = 0 Then
            Memory_Size_Ry = 0
        Else
            Memory_Size_Ry = SliceIO_Main.Memory_Size_Ry - 1
        End If

        If SliceIO_Main.Memory_Size_RWr = 0 Then
            Memory_Size_RWr = 0
        Else
            Memory_Size_RWr = SliceIO_Main.Memory_Size_RWr - 1
        End If

        If SliceIO_Main.Memory_Size_RWw = 0 Then
            Memory_Size_RWw = 0
        Else
            Memory_Size_RWw = SliceIO_Main.Memory_Size_RWw - 1
        End If

        Rx = vbNullString
        Dim i As Integer
        For i = Len(Hex(Memory_Size_Rx + CInt("&H" + (RX_StartAdress.Text)))) To 4
            Rx = Rx + "0"
        Next
        Rx = Rx + Hex(Memory_Size_Rx + CInt("&H" + (RX_StartAdress.Text)))

        Ry = vbNullString
        For i = Len(Hex(Memory_Size_Ry + CInt("&H" + (RY_StartAdress.Text)))) To 4
            Ry = Ry + "0"
        Next
        Ry = Ry + Hex(Memory_Size_Ry + CInt("&H" + (RY_StartAdress.Text)))

        RWr = vbNullString
        For i = Len(Hex(Memory_Size_RWr + CInt("&H" + (RWr_StartAdress.Text)))) To 4
            RWr = RWr + "0"
        Next
        RWr = RWr + Hex(Memory_Size_RWr + CInt("&H" + (RWr_StartAdress.Text)))

        RWw = vbNullString
        For i = Len(Hex(Memory_Size_RWw + CInt("&H" + (RWw_StartAdress.Text)))) To 4
            RWw = RWw + "0"
        Next
        RWw = RWw + Hex(Memory_Size_RWw + CInt("&H" + (RWw_StartAdress.Text)))

        RxHexaLabel.Text = "-  " + Rx
        RyHexaLabel.Text = "-  " + Ry
        RWrHexaLabel.Text = "-  " + RWr
        RWwHexaLabel.Text = "-  " + RWw
    End Sub

    ''' <summary>
    ''' The designer fills these boxes one after another, so the end labels are recomputed only
    ''' once all four hold hex text; an empty or non-hex box leaves the labels as they were.
    ''' </summary>
    Private Sub Link_StartAdress_TextChanged(sender As Object, e As EventArgs) Handles RX_StartAdress.TextChanged, RY_StartAdress.TextChanged, RWr_StartAdress.TextChanged, RWw_StartAdress.TextChanged
        ' And, not AndAlso, so all four IsHex calls run on every change.
        If IsHex(RX_StartAdress.Text) And IsHex(RY_StartAdress.Text) And IsHex(RWr_StartAdress.Text) And IsHex(RWw_StartAdress.Text) Then
            CCLinkCalculation()
        End If
    End Sub

End Class
