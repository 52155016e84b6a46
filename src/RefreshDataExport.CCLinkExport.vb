' Validates the export form and then writes an XML variable file for the head module, optionally
' followed by a PDF device list. The Export button handler chooses the routine from the head
' module name, and the CC-Link routine is reached for one of those names. Option Compare Text
' makes every string comparison here case-insensitive, so a device type typed as "x" still matches
' its Case. The CC-Link routine checks the names and start addresses first and then resets the
' shared area offsets. It then asks for a file name and passes it to CreerFichierXML before the
' optional ExportDeviceListToPDF call.
Option Compare Text

Partial Public Class RefreshDataExport
    Inherits System.Windows.Forms.Form

#Region "=============================================================================== CC-LINK EXPORT ROUTINES ========================================================================================================================="
    ''' <summary>
    ''' Every name and address check runs before the combined test, so several bad fields are all
    ''' highlighted and reported in one pass. Nothing is written unless every check passes.
    ''' </summary>
    Private Sub CCLink_XML_Export()
        ' Cette routine va exporter au format XML les variables
        ' NZ2FT-BT pour GX-Work3 (pour le moment) => le but est de faire un import global des variables
        Dim RxMappingOK As Boolean = False
        Dim RyMappingOK As Boolean = False
        ' RxOctal and RyOctal are set only by the octal branch, so they stay False for any device
        ' type other than X or Y.
        Dim RxOctal As Boolean = False
        Dim RyOctal As Boolean = False
        Dim RWrMappingOK As Boolean = False
        Dim RWwMappingOK As Boolean = False
        ' This one flag covers all three name fields, not only SDT_Name.
        Dim SDTNameOK As Boolean
        SDTNameOK = True
        Dim LineNumber As Integer

        ' ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        ' Lors de l'export on vérfifie que les différents champs ne possèdent pas de caractère "space"
        If (SDT_Name.Text.IndexOf(" ") <> -1) Then
            SDT_Name.BackColor = Color.Yellow
            MessageBox.Show("SDT Name can't use space character !", "SDT Name Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SDTNameOK = False
        End If

        ' Each name check clears the same flag, so a space in any of the three fields blocks the
        ' export. An empty field passes because IndexOf finds no space.
        If (Global_Label_Groupe_Name.Text.IndexOf(" ") <> -1) Then
            Global_Label_Groupe_Name.BackColor = Color.Yellow
            MessageBox.Show("Global Label Groupe Name can't use space character !", "Global Label Groupe Name Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SDTNameOK = False
        End If

        If (Global_Label_Name.Text.IndexOf(" ") <> -1) Then
            Global_Label_Name.BackColor = Color.Yellow
            MessageBox.Show("Global Label Name can't use space character !", "Global Label Name Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SDTNameOK = False
        End If
        ' ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        Select Case RxDeviceType.Text
            Case "X"
                ' On doit tester si le format FX5 est à calculer, si oui signifie que l'on envoie de l'hexa.
                ' on doit tester si l'adresse transmise est de l'Hexa ou de l'octal
                If FX5Calculation.Checked = False Then
                    RxMappingOK = IsHex(RxStartAddress.Text)
                    If (Not (RxMappingOK)) Then
                        RxStartAddress.BackColor = Color.Yellow
                        MessageBox.Show("Rx Area must be Hexadecimal", "Device Type Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    ' On an octal failure the mapping flag is still set True. The export is then
                    ' stopped by the FX5 octal test further down, not by the combined mapping
                    ' test.
                    If IsOctal(RxStartAddress.Text) Then
                        RxOctal = True
                        RxMappingOK = True
                    Else
                        RxOctal = False
                        RxMappingOK = True
                        RxStartAddress.BackColor = Color.Yellow
                        MessageBox.Show("Rx Area must be Octal", "Device Type Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            ' B and W take a hexadecimal start address whatever FX5Calculation says.
            Case "B", "W"
                RxMappingOK = IsHex(RxStartAddress.Text)
                If (Not (RxMappingOK)) Then
                    RxStartAddress.BackColor = Color.Yellow
                    MessageBox.Show("Rx Area must be Hexadecimal", "Device Type Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            ' These types take a decimal start address. A device type matching no Case leaves the
            ' flag False, so the export stops at the combined test with no message.
            Case "M", "L", "D", "R", "ZR", "RD"
                RxMappingOK = IsDec(RxStartAddress.Text)
                If (Not (RxMappingOK)) Then
                    RxStartAddress.BackColor = Color.Yellow
                    MessageBox.Show("Rx Area must be Decimal", "Device Type Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
        End Select

        ' Ry follows the same rules as Rx, with Y as the type that switches between hexadecimal
        ' and octal.
        Select Case RyDeviceType.Text
            Case "Y"
                If FX5Calculation.Checked = False Then
                    RyMappingOK = IsHex(RyStartAddress.Text)
                    If Not RyMappingOK Then
                        RyStartAddress.BackColor = Color.Yellow
                        MessageBox.Show("Ry Area must be Hexadecimal", "Device Type Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    If IsOctal(RyStartAddress.Text) Then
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
                If Not RyMappingOK Then
                    RyStartAddress.BackColor = Color.Yellow
                    MessageBox.Show("Ry Area must be Hexadecimal", "Device Type Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case "M", "L", "D", "R", "ZR", "RD"
                RyMappingOK = IsDec(RyStartAddress.Text)
                If Not RyMappingOK Then
                    RyStartAddress.BackColor = Color.Yellow
                    MessageBox.Show("Ry Area must be Decimal", "Device Type Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
        End Select

        ' The word areas have no octal branch: X and Y are checked as hexadecimal here even when
        ' FX5Calculation is checked.
        Select Case RWrDeviceType.Text
            Case "X", "Y", "B", "W"
                RWrMappingOK = IsHex(RWrStartAddress.Text)
                If Not RWrMappingOK Then
                    RWrStartAddress.BackColor = Color.Yellow
                    MessageBox.Show("RWr Area must be Hexadecimal", "Device Type Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case "M", "L", "D", "R", "ZR", "RD"
                RWrMappingOK = IsDec(RWrStartAddress.Text)
                If Not RWrMappingOK Then
                    RWrStartAddress.BackColor = Color.Yellow
                    MessageBox.Show("RWr Area must be Decimal", "Device Type Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
        End Select

        Select Case RWwDeviceType.Text
            Case "X", "Y", "B", "W"
                RWwMappingOK = IsHex(RWwStartAddress.Text)
                If Not RWwMappingOK Then
                    RWwStartAddress.BackColor = Color.Yellow
                    MessageBox.Show("RWw Area must be Hexadecimal", "Device Type Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case "M", "L", "D", "R", "ZR", "RD"
                RWwMappingOK = IsDec(RWwStartAddress.Text)
                If Not RWwMappingOK Then
                    RWwStartAddress.BackColor = Color.Yellow
                    MessageBox.Show("RWw Area must be Decimal", "Device Type Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
        End Select

        ' Or evaluates every operand, so a single False flag is enough to stop the export.
        If Not RxMappingOK Or Not RyMappingOK Or Not RWrMappingOK Or Not RWwMappingOK Or Not SDTNameOK Then
            Return
        End If

        ' With FX5Calculation checked, both octal flags must be True, which needs X for Rx and Y
        ' for Ry with octal addresses. Any other device type leaves its flag False and ends the
        ' export here without a message.
        If (FX5Calculation.Checked = True) AndAlso ((Not RxOctal) Or (Not RyOctal)) Then Return


        ' Only the Line Number conversion lands on the Line Number message.
        On Error GoTo ErrorVariableLineNumber_Text
        ' CInt converts numeric text, so "12" gives 12. Text such as "abc" raises an error that
        ' jumps to ErrorVariableLineNumber_Text.
        LineNumber = CInt(VariableLineNumber_Text.Text)
        ' An error raised while writing the XML or the PDF, such as a locked file, is shown as it is.
        On Error GoTo ErrorExport

        ' These offsets are class fields. They are reset only after every check has passed, so
        ' each export starts writing from zero.
        OffsetRx = 0
        OffsetRxOctal = 0
        OffsetRyOctal = 0
        OffsetRy = 0
        OffsetRWr = 0
        OffsetRWw = 0

        SaveFileDialogConfig.Filter = "XML File|*.xml"
        SaveFileDialogConfig.Title = "Export To GX Work3 XML File"
        SaveFileDialogConfig.FilterIndex = 1
        SaveFileDialogConfig.RestoreDirectory = True

        ' And evaluates both sides. A cancelled dialog or an empty file name skips the XML file
        ' but does not end the routine.
        If SaveFileDialogConfig.ShowDialog = Windows.Forms.DialogResult.OK And SaveFileDialogConfig.FileName <> "" Then
            CreerFichierXML(SaveFileDialogConfig.FileName)
        End If

        ' When ExportDeviceList_PDF is checked, the PDF list is still produced after a cancelled
        ' save.
        If ExportDeviceList_PDF.Checked = False Then Return

        ExportDeviceListToPDF()
        ' This Return keeps normal flow from running into the error handlers below.
        Return

' Reached only from a failed line number conversion. The field is highlighted in the same way as
' the other validation errors.
ErrorVariableLineNumber_Text:
        VariableLineNumber_Text.BackColor = Color.Yellow
        MessageBox.Show("Label Line Number must be Decimal", "Label Line Number Type Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return

' Errors from CreerFichierXML or ExportDeviceListToPDF land here. The message shows the runtime
' error description, and then the routine ends.
ErrorExport:
        MessageBox.Show(Err.Description, "Export Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
#End Region

#Region "=============================================================================== TO SHARING VARIABLE VIA MODBUS OR TCP-IP EXPORT ROUTINES ======================================================================================"


    ''' <summary>
    ''' A head module name that matches neither Case falls through the Select Case, and the button
    ''' does nothing.
    ''' </summary>
    Private Sub BP_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BP_Export.Click
        Select Case SliceIO_Main.HeadModuleName
            Case "NZ2FT-GN"
                TSN_XML_Export()
            Case "NZ2FT-BT"
                CCLink_XML_Export()
        End Select

    End Sub

#End Region

End Class
