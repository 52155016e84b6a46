Option Compare Text
Imports System.IO
Partial Public Class RefreshDataExport
    Inherits System.Windows.Forms.Form

#Region "XML"
    ''' <summary>
    ''' Builds one tab-separated line per area (RX, RY, RWr, RWw) and puts all four on the
    ''' clipboard. Start address text that is empty or not hex makes CInt throw, and nothing here
    ''' catches it.
    ''' </summary>
    Private Sub CopyPast()
        'Initialise les variable
        If SliceIO_Main.Memory_Size_Rx = 0 Then
            ' A size of zero stays zero instead of becoming -1. Any other size becomes its last
            ' offset, so the end address is start + size - 1.
            Memory_Size_Rx = 0
        Else
            Memory_Size_Rx = (SliceIO_Main.Memory_Size_Rx - 1)
        End If
        If SliceIO_Main.Memory_Size_Ry = 0 Then
            Memory_Size_Ry = 0
        Else
            Memory_Size_Ry = (SliceIO_Main.Memory_Size_Ry - 1)
        End If
        If SliceIO_Main.Memory_Size_RWr = 0 Then
            Memory_Size_RWr = 0
        Else
            Memory_Size_RWr = (SliceIO_Main.Memory_Size_RWr - 1)
        End If
        If SliceIO_Main.Memory_Size_RWw = 0 Then
            Memory_Size_RWw = 0
        Else
            Memory_Size_RWw = (SliceIO_Main.Memory_Size_RWw - 1)
        End If
        'Calcule les adresse de fin
        Rx = Nothing
        ' The loop adds 5 - Len zeros when the hex text has at most 4 digits, so the end address
        ' has at least 5 digits. Example: size 32 and start "1000" give 31 + &H1000 = &H101F,
        ' written as "0101F".
        For zz = Len(Hex(Memory_Size_Rx + CInt("&H" + RX_StartAdress.Text))) To 4
            Rx = Rx & "0"
        Next
        Rx = Rx & Hex(Memory_Size_Rx + CInt("&H" + RX_StartAdress.Text))

        Ry = Nothing
        For zz = Len(Hex(Memory_Size_Ry + CInt("&H" + RY_StartAdress.Text))) To 4
            Ry = Ry & "0"
        Next
        Ry = Ry & Hex(Memory_Size_Ry + CInt("&H" + RY_StartAdress.Text))

        RWr = Nothing
        For zz = Len(Hex(Memory_Size_RWr + CInt("&H" + RWr_StartAdress.Text))) To 4
            RWr = RWr & "0"
        Next
        RWr = RWr & Hex(Memory_Size_RWr + CInt("&H" + RWr_StartAdress.Text))

        RWw = Nothing
        For zz = Len(Hex(Memory_Size_RWw + CInt("&H" + RWw_StartAdress.Text))) To 4
            RWw = RWw & "0"
        Next
        RWw = RWw & Hex(Memory_Size_RWw + CInt("&H" + RWw_StartAdress.Text))


        ' FinalAddressCalculationBit gets the area size as its number of points (size - 1 + 1), so
        ' its result is the last device address of the area.
        Dim LineRx As String
        'Création de la ligne
        Dim FinalAddrss_RX As String = FinalAddressCalculationBit(RxDeviceType.Text, RxStartAddress.Text, Memory_Size_Rx + 1, 0)
        ' Columns: area name, size - 1, link start, link end, empty column, "Specify Device",
        ' device type, size - 1, device start, final device address.
        LineRx = "RX" + vbTab + CStr(Memory_Size_Rx) + vbTab +
        RX_StartAdress.Text + vbTab + Rx + vbTab + vbTab + "Specify Device" + vbTab +
        RxDeviceType.Text + vbTab + CStr(Memory_Size_Rx) + vbTab + RxStartAddress.Text + vbTab + FinalAddrss_RX


        'Calcule les adresse de fin
        Dim LineRy As String
        'Création de la ligne
        Dim FinalAddrss_RY As String = FinalAddressCalculationBit(RyDeviceType.Text, RyStartAddress.Text, Memory_Size_Ry + 1, 0)
        LineRy = "RY" + vbTab + CStr(Memory_Size_Ry) + vbTab +
            RY_StartAdress.Text + vbTab + Ry + vbTab + vbTab + "Specify Device" + vbTab +
        RyDeviceType.Text + vbTab + CStr(Memory_Size_Ry) + vbTab + RyStartAddress.Text + vbTab + FinalAddrss_RY


        'Calulation address & Bit for Specify part
        Dim FinalAddrss_RWr As String = FinalAddressCalculationBit(RWrDeviceType.Text, RWrStartAddress.Text, Memory_Size_RWr + 1, 0)

        'Calcule les adresse de fin
        Dim LineRWr As String
        'Création de la ligne
        LineRWr = "RWr" + vbTab + CStr(Memory_Size_RWr) + vbTab +
         RWr_StartAdress.Text + vbTab + RWr + vbTab + vbTab + "Specify Device" + vbTab +
        RWrDeviceType.Text + vbTab + CStr(Memory_Size_RWr) + vbTab + RWrStartAddress.Text + vbTab + FinalAddrss_RWr


        'Calulation address & Bit for Specify part
        Dim FinalAddrss_RWw As String = FinalAddressCalculationBit(RWwDeviceType.Text, RWwStartAddress.Text, Memory_Size_RWw + 1, 0)

        'Calcule les adresse de fin
        Dim LineRWw As String
        'Création de la ligne
        LineRWw = "RWw" + vbTab + CStr(Memory_Size_RWw) + vbTab +
            RWw_StartAdress.Text + vbTab + RWw + vbTab + vbTab + "Specify Device" + vbTab +
        RWwDeviceType.Text + vbTab + CStr(Memory_Size_RWw) + vbTab + RWwStartAddress.Text + vbTab + FinalAddrss_RWw

        'Créer la ligne pour le pose papier
        Dim CopyPastText As String = LineRx + vbCrLf +
        LineRy + vbCrLf +
        LineRWr + vbCrLf +
        LineRWw
        My.Computer.Clipboard.SetText(CopyPastText)
    End Sub

    Private Sub BP_CopyPast_Click(sender As Object, e As EventArgs) Handles BP_CopyPast.Click
        CopyPast()
    End Sub
    '-----------------
    Private Function IsOctal(Expression As String) As Boolean
        ' A value counts as octal when it is made of digits only (no sign, point, exponent or
        ' space) and contains neither 8 nor 9. For example, "17" passes and "18" or "-17" fail.
        Dim D As Double
        If Double.TryParse(Expression, Globalization.NumberStyles.None, Nothing, D) Then
            If (Expression.IndexOf("8") <> -1) Or (Expression.IndexOf("9") <> -1) Then
                IsOctal = False
            Else
                IsOctal = True
            End If
        Else
            IsOctal = False
        End If
        Return IsOctal
    End Function

    Private Function IsHex(Expression As String) As Boolean
        ' Any conversion error jumps to L0. The return value stays False unless the error is an
        ' overflow.
        On Error GoTo L0
        ' Vérifie si c'est un nombre hexadécimal en essayant de le convertir en Long
        If Strings.Right(Expression, 1) = "&" Then Expression = Strings.Left(Expression, Len(Expression) - 1)
        ' Option Compare Text already makes "=" ignore case, so "&h" and "&H" prefixes both take
        ' this branch and are converted as written.
        If LCase(Strings.Left(Expression, 2)) = "&h" Then
            Dim HexValue As Long = CLng(Expression)
        Else
            Dim HexValue As Long = CLng("&H" & Expression)
        End If
        Return True
L0:
        ' Error 6 is Overflow. Hex digits too large for Long are still counted as hex.
        If Err().Number = 6 Then IsHex = True
    End Function

    Private Function IsDec2(Expression As String) As Boolean
        On Error GoTo L0
        ' Vérifie si c'est un nombre décimal en essayant de le convertir en Integer
        Dim DecValue As Integer = CInt(Expression)
        Return True
L0:
        Return False ' Ce n'est pas un nombre décimal
    End Function
    ''' <summary>
    ''' A value counts as decimal only when it parses, has no fraction and has no "." in the text.
    ''' So "10" passes and "10.0" fails.
    ''' </summary>
    Private Function IsDec(Expression As String) As Boolean
        Dim D As Double
        If Double.TryParse(Expression, D) Then
            If (D Mod 1) = 0 Then
                If (Expression.IndexOf(".") <> -1) Then
                    IsDec = False
                Else
                    IsDec = True
                End If
            Else
                IsDec = False
            End If
        Else
            'Ce n'est pas un nombre décimal
            IsDec = False
        End If
        Return IsDec
    End Function
    '------------------

    ''' <summary>
    ''' Every check below runs and shows its own message before the combined test. The user
    ''' therefore sees all errors at once, not just the first one.
    ''' </summary>
    Private Sub TSN_XML_Export()
        'Check if no space is present in label name
        Dim SDTNameOK As Boolean = True

        ' The four flags start False, so an unlisted device type for any area blocks the export
        ' without any message.
        Dim RxMappingOK As Boolean = False
        Dim RyMappingOK As Boolean = False

        Dim RxOctal As Boolean = False
        Dim RyOctal As Boolean = False

        Dim RWrMappingOK As Boolean = False
        Dim RWwMappingOK As Boolean = False

        ' Check if no space is present in Line Tunnel name
        If SDT_Name.Text.IndexOf(" ") <> -1 Then
            SDT_Name.BackColor = Color.Yellow
            MessageBox.Show("SDT Name can't use space character !", "SDT Name Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SDTNameOK = False
        End If

        'Check if no space is present in Global Label Group Name
        If Global_Label_Groupe_Name.Text.IndexOf(" ") <> -1 Then
            Global_Label_Groupe_Name.BackColor = Color.Yellow
            MessageBox.Show("Global Label Groupe Name can't use space character !", "Global Label Groupe Name Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SDTNameOK = False
        End If

        If Global_Label_Name.Text.IndexOf(" ") <> -1 Then
            Global_Label_Name.BackColor = Color.Yellow
            MessageBox.Show("Global Label Name can't use space character !", "Global Label Name Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SDTNameOK = False
        End If

        'Check if area type is Hex or dec RX
        'Check if the group area is Hex
        Select Case RxDeviceType.Text
            ' Option Compare Text makes these cases ignore case, so "x" matches "X".
            Case "X"
                If FX5Calculation.Checked = False Then
                    RxMappingOK = IsHex(RxStartAddress.Text)
                    If RxMappingOK = False Then
                        RxStartAddress.BackColor = Color.Yellow
                        MessageBox.Show("Rx Area must be Hexadecimal", "Device Type Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    ' With FX5 on, the octal result goes into RxOctal and RxMappingOK stays True. A
                    ' bad octal value is then reported only by the octal message and is caught by the
                    ' FX5 test further down.
                    If IsOctal(RxStartAddress.Text) = True Then
                        RxOctal = True
                        RxMappingOK = True
                    Else
                        RxOctal = False
                        RxMappingOK = True
                        RxStartAddress.BackColor = Color.Yellow
                        MessageBox.Show("Rx Area must be Octal", "Device Type Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            Case "B", "W"
                RxMappingOK = IsHex(RxStartAddress.Text)
                If RxMappingOK = False Then
                    RxStartAddress.BackColor = Color.Yellow
                    MessageBox.Show("Rx Area must be Hexadecimal", "Device Type Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case "M", "L", "D", "R", "ZR", "RD"
                RxMappingOK = IsDec(RxStartAddress.Text)
                If RxMappingOK = False Then
                    RxStartAddress.BackColor = Color.Yellow
                    MessageBox.Show("Rx Area must be Decimal", "Device Type Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case Else
        End Select

        'Check if area type is Hex or dec RY
        Select Case RyDeviceType.Text
            Case "Y"
                If FX5Calculation.Checked = False Then
                    RyMappingOK = IsHex(RyStartAddress.Text)
                    If RyMappingOK = False Then
                        RyStartAddress.BackColor = Color.Yellow
                        MessageBox.Show("Ry Area must be Hexadecimal", "Device Type Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    If IsOctal(RyStartAddress.Text) = True Then
                        RyOctal = True
                        RyMappingOK = True
                    Else
                        RyOctal = False
                        RyMappingOK = True
                        RyStartAddress.BackColor = Color.Yellow
                        MessageBox.Show("Ry Area must be Octal", "Device Type Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            Case "B", "W"
                RyMappingOK = IsHex(RyStartAddress.Text)
                If RyMappingOK = False Then
                    RyStartAddress.BackColor = Color.Yellow
                    MessageBox.Show("Ry Area must be Hexadecimal", "Device Type Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case "M", "L", "D", "R", "ZR", "RD"
                RyMappingOK = IsDec(RyStartAddress.Text)
                If RyMappingOK = False Then
                    RyStartAddress.BackColor = Color.Yellow
                    MessageBox.Show("Ry Area must be Decimal", "Device Type Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case Else
        End Select

        'Check if area type is Hex or dec RWr
        Select Case RWrDeviceType.Text
            Case "X", "Y", "B", "W"
                RWrMappingOK = IsHex(RWrStartAddress.Text)
                If RWrMappingOK = False Then
                    RWrStartAddress.BackColor = Color.Yellow
                    MessageBox.Show("RWr Area must be Hexadecimal", "Device Type Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case "M", "L", "D", "R", "ZR", "RD"
                RWrMappingOK = IsDec(RWrStartAddress.Text)
                If RWrMappingOK = False Then
                    RWrStartAddress.BackColor = Color.Yellow
                    MessageBox.Show("RWr Area must be Decimal", "Device Type Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case Else
        End Select
        'Check if area type is Hex or dec RWw
        Select Case RWwDeviceType.Text
            Case "X", "Y", "B", "W"
                RWwMappingOK = IsHex(RWwStartAddress.Text)
                If RWwMappingOK = False Then
                    RWwStartAddress.BackColor = Color.Yellow
                    MessageBox.Show("RWw Area must be Hexadecimal", "Device Type Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case "M", "L", "D", "R", "ZR", "RD"
                RWwMappingOK = IsDec(RWwStartAddress.Text)
                If RWwMappingOK = False Then
                    RWwStartAddress.BackColor = Color.Yellow
                    MessageBox.Show("RWw Area must be Decimal", "Device Type Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case Else
        End Select

        ' Export continues only when all four start addresses and the three names passed.
        If RxMappingOK = True And RyMappingOK = True And RWrMappingOK = True And RWwMappingOK = True And SDTNameOK = True Then

            ' With FX5 on, RxOctal and RyOctal are set only in the "X" and "Y" cases. So FX5
            ' export needs Rx on X and Ry on Y; any other device type stops here with no message.
            If FX5Calculation.Checked = False OrElse (RxOctal = True And RyOctal = True) Then

                ' Only the line number conversion below is reported as a line-number error.
                On Error GoTo L0
                Dim VariableLineNumberInt As Integer
                ' Implicit String-to-Integer conversion. Non-numeric text raises an error and goes
                ' to L0.
                VariableLineNumberInt = VariableLineNumber_Text.Text
                ' An error while writing the XML or the PDF, such as a locked file, is shown as it is.
                On Error GoTo L1

                'Init variable
                OffsetRx = 0
                OffsetRxOctal = 0
                OffsetRyOctal = 0
                OffsetRy = 0
                OffsetRWr = 0
                OffsetRWw = 0

                '*****************************************************************************************
                'Create file name to save as
                SaveFileDialogConfig.Filter = "XML File|*.xml"
                SaveFileDialogConfig.Title = "Export To GX Work3 XML File"
                SaveFileDialogConfig.FilterIndex = 1
                SaveFileDialogConfig.RestoreDirectory = True
                'Display the save file dialog and, if file name valid, write the definition file
                If SaveFileDialogConfig.ShowDialog() = DialogResult.OK And SaveFileDialogConfig.FileName <> "" Then
                    CreerFichierXML(SaveFileDialogConfig.FileName)
                End If
                '*****************************************************************************************
                If ExportDeviceList_PDF.Checked = True Then
                    ExportDeviceListToPDF()
                End If
                ' Without this exit, the success path would fall into the L0 handler and show the
                ' error message.
                Exit Sub
L0:
                VariableLineNumber_Text.BackColor = Color.Yellow
                MessageBox.Show("Label Line Number must be Decimal", "Label Line Number Type Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
L1:
                MessageBox.Show(Err.Description, "Export Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub


#End Region


End Class
