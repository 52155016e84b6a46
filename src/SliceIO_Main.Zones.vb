' Builds a per-zone current budget from the module list in ModuleInfo and reports it on the form.
' Creation_Zone rebuilds DataGrid_Conso: zone 1 covers the rows before the first NZ2FTPDI or
' NZ2FTPDO, and each of those power modules opens a new zone. In that new zone, one total (input
' for NZ2FTPDI, output for NZ2FTPDO) restarts while the other carries over from the previous zone.
' It then checks every zone against 10000 mA, counts mounted modules, and calls Config_Module,
' Verification_IO_Network and Config_Size in that order. The arrays NZ2FTPD_Type and
' NZ2FTPD_Occurence carry power-module positions from zone-row creation to zone summing.
Option Compare Text
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports System.Drawing.Text
Partial Public Class SliceIO_Main
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Works in fixed phases, each depending on the last: clear the grid and add zone 1, record
    ''' power modules as zone rows, fill their totals, check limits, count modules, then refresh the
    ''' dependent configuration.
    ''' </summary>
    Private Sub Creation_Zone()
        Dim NbLine As Integer
        Dim m As Integer
        Dim z As Integer
        Dim k As Integer
        Dim j As Integer
        Dim continuer As Integer
        Dim PowerModuleFound As Boolean
        Dim zoneInput As Integer
        Dim output As Integer
        continuer = 0
        ' The count is taken before any removal so the backward loop below still knows how many
        ' rows to delete.
        NbLine = DataGrid_Conso.Rows.Count

        ' m is the next zone number, and zone m goes in grid row m - 1, so zone 2 lands in row 1
        ' right after zone 1.
        m = 2
        zoneInput = 0
        output = 0
        PowerModuleFound = False
        If DataGrid_Conso.Rows.Count > 0 Then
            ' Removing from the last index down keeps the indexes of rows not yet removed
            ' unchanged.
            For z = NbLine - 1 To 0 Step -1
                DataGrid_Conso.Rows.Remove(DataGrid_Conso.Rows(z))
            Next
            If PowerModuleFound = False Then
                For z = 0 To ModuleInfo.Rows.Count - 1 Step 1
                    ' Option Compare Text makes these name comparisons case-insensitive. Zone 1
                    ' takes every row before the first power module; PowerModuleFound stays True after
                    ' that module, so no later row is added.
                    If ModuleInfo.Rows(z).Cells(1).Value <> "NZ2FTPDI" And ModuleInfo.Rows(z).Cells(1).Value <> "NZ2FTPDO" And PowerModuleFound = False Then
                        zoneInput = zoneInput + ModuleInfo.Rows(z).Cells(3).Value
                        output = output + ModuleInfo.Rows(z).Cells(4).Value
                    Else
                        PowerModuleFound = True
                    End If
                Next
            End If

            DataGrid_Conso.Rows.Add(New Object() {"ZONE 1", zoneInput, output})

            DataGrid_Conso.Item(0, 0).ReadOnly = True
            DataGrid_Conso.Item(1, 0).ReadOnly = True
            DataGrid_Conso.Item(2, 0).ReadOnly = True
        End If

        continuer = 0

        ' A 0 in NZ2FTPD_Occurence marks an unused slot, so both arrays are cleared before being
        ' refilled.
        For z = 0 To MaxSize - 1 Step 1
            NZ2FTPD_Type(z) = 0
            NZ2FTPD_Occurence(z) = 0
        Next

        For z = 0 To ModuleInfo.Rows.Count - 1 Step 1

            ' Each power module adds its zone row with zero totals and records its ModuleInfo row
            ' in entry continuer. Type 1 means NZ2FTPDI and type 2 means NZ2FTPDO. Entry n
            ' therefore matches grid row n + 1.
            If ModuleInfo.Rows(z).Cells(1).Value = "NZ2FTPDI" Or ModuleInfo.Rows(z).Cells(1).Value = "NZ2FTPDO" Then
                DataGrid_Conso.Rows.Add(New Object() {"ZONE " & m, 0, 0})
                DataGrid_Conso.Item(0, m - 1).ReadOnly = True
                DataGrid_Conso.Item(1, m - 1).ReadOnly = True
                DataGrid_Conso.Item(2, m - 1).ReadOnly = True
                If ModuleInfo.Rows(z).Cells(1).Value = "NZ2FTPDI" Then
                    NZ2FTPD_Occurence(continuer) = z
                    NZ2FTPD_Type(continuer) = 1
                    continuer = continuer + 1
                End If
                If ModuleInfo.Rows(z).Cells(1).Value = "NZ2FTPDO" Then
                    NZ2FTPD_Occurence(continuer) = z
                    NZ2FTPD_Type(continuer) = 2
                    continuer = continuer + 1
                End If

                m = m + 1
            End If
        Next

        k = 0
        zoneInput = 0
        output = 0
        For z = 0 To MaxSize - 1 Step 1

            ' Because 0 is the empty marker, an entry whose power module sits in ModuleInfo row 0
            ' is not summed.
            If NZ2FTPD_Occurence(z) <> 0 Then

                Select Case NZ2FTPD_Type(z)
                    ' NZ2FTPDI restarts the input total and adds to the previous zone's output.
                    ' For example, zone 1 output 4000, then rows 5 to 7 with input 2000 and output
                    ' 1500, give zone 2 input 2000 and output 5500.
                    Case 1
                        ' The next entry's row ends this zone. A 0 there means no later power
                        ' module, so the sum runs to the last ModuleInfo row.
                        k = NZ2FTPD_Occurence(z + 1)
                        If k <> 0 Then
                            output = 0
                            zoneInput = 0
                            For j = NZ2FTPD_Occurence(z) To k - 1 Step 1
                                zoneInput = zoneInput + ModuleInfo.Rows(j).Cells(3).Value
                                output = output + ModuleInfo.Rows(j).Cells(4).Value
                            Next

                            DataGrid_Conso.Rows(z + 1).Cells(1).Value = zoneInput
                            ' Row z is the previous zone. It already holds its final values
                            ' because entries are processed in ascending order.
                            DataGrid_Conso.Rows(z + 1).Cells(2).Value = DataGrid_Conso.Rows(z).Cells(2).Value + output
                        Else
                            output = 0
                            zoneInput = 0
                            For j = NZ2FTPD_Occurence(z) To ModuleInfo.Rows.Count - 1 Step 1
                                zoneInput = zoneInput + ModuleInfo.Rows(j).Cells(3).Value
                                output = output + ModuleInfo.Rows(j).Cells(4).Value
                            Next

                            DataGrid_Conso.Rows(z + 1).Cells(1).Value = zoneInput
                            DataGrid_Conso.Rows(z + 1).Cells(2).Value = DataGrid_Conso.Rows(z).Cells(2).Value + output
                        End If

                    ' Mirror of case 1: NZ2FTPDO restarts the output total and carries the
                    ' previous zone's input forward.
                    Case 2
                        k = NZ2FTPD_Occurence(z + 1)
                        If k <> 0 Then
                            zoneInput = 0
                            output = 0
                            For j = NZ2FTPD_Occurence(z) To k - 1 Step 1
                                zoneInput = zoneInput + ModuleInfo.Rows(j).Cells(3).Value
                                output = output + ModuleInfo.Rows(j).Cells(4).Value
                            Next

                            DataGrid_Conso.Rows(z + 1).Cells(2).Value = output
                            DataGrid_Conso.Rows(z + 1).Cells(1).Value = DataGrid_Conso.Rows(z).Cells(1).Value + zoneInput
                        Else
                            zoneInput = 0
                            output = 0
                            For j = NZ2FTPD_Occurence(z) To ModuleInfo.Rows.Count - 1 Step 1
                                zoneInput = zoneInput + ModuleInfo.Rows(j).Cells(3).Value
                                output = output + ModuleInfo.Rows(j).Cells(4).Value
                            Next

                            DataGrid_Conso.Rows(z + 1).Cells(2).Value = output
                            DataGrid_Conso.Rows(z + 1).Cells(1).Value = DataGrid_Conso.Rows(z).Cells(1).Value + zoneInput
                        End If
                End Select
            End If
        Next

        ' The first zone over 10000 mA on input stops the scan before its output is checked. With
        ' no error, each message ends up showing the margin of the last zone only. For example,
        ' input 7200 leaves 2800 mA remaining.
        For z = 0 To DataGrid_Conso.Rows.Count - 1 Step 1
            If DataGrid_Conso.Rows(z).Cells(1).Value > 10000 Then

                Input_Consumption_message.Text = "Input Consumption: Error Zone " & z + 1 & " - Please add a NZ2FTPDI module"
                Input_Consumption_message.ForeColor = Color.Red
                Exit For
            Else
                Input_Consumption_message.Text = "Input Consumption: No Error - " & (10000 - DataGrid_Conso.Rows(z).Cells(1).Value) & " mA remaining"
                Input_Consumption_message.ForeColor = Color.Black
            End If
            If DataGrid_Conso.Rows(z).Cells(2).Value > 10000 Then
                Output_Consumption_message.Text = "Output Consumption: Error Zone " & z + 1 & " - Please add a NZ2FTPDO module"
                Output_Consumption_message.ForeColor = Color.Red
                Exit For
            Else
                Output_Consumption_message.Text = "Output Consumption: No Error - " & (10000 - DataGrid_Conso.Rows(z).Cells(2).Value) & " mA remaining"
                Output_Consumption_message.ForeColor = Color.Black
            End If

        Next
        ' Starting at -1 makes the total one less than the number of non-power rows. For example,
        ' 5 such rows report 4.
        k = -1
        If ModuleInfo.Rows.Count > 0 Then

            For continuer = 0 To ModuleInfo.Rows.Count - 1 Step 1

                If ModuleInfo.Rows(continuer).Cells(1).Value <> "NZ2FTPDI" And ModuleInfo.Rows(continuer).Cells(1).Value <> "NZ2FTPDO" Then

                    k = k + 1

                End If
            Next
        End If
        If k > 64 Then
            Total_Module_Mounted.Text = "Total Of Module(s) Mounted is > 64 (" & k & " modules are mounted !!)"
            Total_Module_Mounted.ForeColor = Color.Red
        Else
            Total_Module_Mounted.Text = "Total Of Module(s) Mounted : " & k
            Total_Module_Mounted.ForeColor = Color.Black
        End If
        ' Config_Module runs first so MODULE_Tab is rebuilt before the two calls after it.
        Config_Module()

        Verification_IO_Network()
        Config_Size()
    End Sub
    ''' <summary>
    ''' Length is 71.5 mm for the first row plus 11.5 mm for each further row. For example, 3 rows
    ''' give 94.5 mm. With no rows, the label keeps its previous text.
    ''' </summary>
    Public Sub Config_Size()
        Dim Position As Single
        Dim i As Integer
        If ModuleInfo.Rows.Count <> 0 Then

            Position = 71.5
            For i = 1 To ModuleInfo.Rows.Count - 1 Step 1
                Position = Position + 11.5
            Next
            Length_Txt.Text = "Length (mm) : " & Position & " mm"
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds MODULE_Tab from the module names in ModuleInfo, starting from a fresh
    ''' Module_Consumption in every slot.
    ''' </summary>
    Public Sub Config_Module()

        Dim i
        Dim j As Integer
        ' Every slot up to MaxSize is reset, so names that match no case, and slots past the list,
        ' keep the default object.
        For i = 0 To MaxSize - 1 Step 1
            MODULE_Tab(i) = New Module_Consumption
        Next

        If ModuleInfo.Rows.Count > 0 Then

            ' Rows are read with a one-row offset: ModuleInfo row j + 1 fills MODULE_Tab(j), so
            ' row 0 is never mapped.
            For j = 0 To ModuleInfo.Rows.Count - 2 Step 1
                ' Under Option Compare Text these string cases match regardless of letter case.
                Select Case ModuleInfo.Rows(j + 1).Cells(1).Value
                    Case "NZ2FTS4-4DE"
                        MODULE_Tab(j) = NZ2FTS4_4DE
                    Case "NZ2FTS3-8DE"
                        MODULE_Tab(j) = NZ2FTS3_8DE
                    Case "NZ2FTS1-16DE"
                        MODULE_Tab(j) = NZ2FTS1_16DE

                    Case "NZ2FTS4-4TE"
                        MODULE_Tab(j) = NZ2FTS4_4TE
                    Case "NZ2FTS2-8TE"
                        MODULE_Tab(j) = NZ2FTS2_8TE
                    Case "NZ2FTS1-16TE"
                        MODULE_Tab(j) = NZ2FTS1_16TE

                    Case "NZ2FTS-60AD4"
                        MODULE_Tab(j) = NZ2FTS_60AD4
                    Case "NZ2FTS-60DA4"
                        MODULE_Tab(j) = NZ2FTS_60DA4
                    Case "NZ2FTS-60RD4"
                        MODULE_Tab(j) = NZ2FTS_60RD4

                    Case "NZ2FTS-D62P2"
                        MODULE_Tab(j) = NZ2FTS_D62P2
                    Case "NZ2FTS-D66D1"
                        MODULE_Tab(j) = NZ2FTS_D66D1


                    Case "NZ2FTPDI"
                        MODULE_Tab(j) = NZ2FTPDI
                    Case "NZ2FTPDO"
                        MODULE_Tab(j) = NZ2FTPDO

                    Case "NZ2FTS2-4A"
                        MODULE_Tab(j) = NZ2FTS2_4A
                    Case "NZ2FTS4-4D"
                        MODULE_Tab(j) = NZ2FTS4_4D
                    Case "NZ2FTS3-8D"
                        MODULE_Tab(j) = NZ2FTS3_8D
                    Case "NZ2FTS1-16D"
                        MODULE_Tab(j) = NZ2FTS1_16D

                    Case "NZ2FTS4-4T"
                        MODULE_Tab(j) = NZ2FTS4_4T
                    Case "NZ2FTS2-8T"
                        MODULE_Tab(j) = NZ2FTS2_8T
                    Case "NZ2FTS1-16T"
                        MODULE_Tab(j) = NZ2FTS1_16T
                    Case "NZ2FTS3-4R"
                        MODULE_Tab(j) = NZ2FTS3_4R
                    Case "NZ2FTS-60TD4"
                        MODULE_Tab(j) = NZ2FTS_60TD4

                    Case "NZ2FT-C24"
                        MODULE_Tab(j) = NZ2FT_C24

                End Select
            Next

        End If

    End Sub

End Class
