' Saves and reloads a slice I/O station as a text file with one line per grid row: module name,
' input value and output value, separated by semicolons. Loading clears the grid and pictures
' through Init_SliceIO. It then passes each line's name through Read_LVI to get a catalogue index,
' and Ajout_Module either sets the head row or appends a module row, with a picture from
' Add_Module_Image placed 20 px further right each time. Compteur_Module and Emplacement_Module_X
' are shared state that must stay in step with the grid rows and the grille array. The check box
' in grid column 5 chooses between default values from MODULE_Tab and computed values. Option
' Compare Text makes every string comparison here case-insensitive, including the Select Case on
' module names.
Option Compare Text

Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Reflection
Imports System.Security.Cryptography

Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports Microsoft.Win32
Imports System.Windows.Forms.VisualStyles

Partial Public Class SliceIO_Main
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes one line per grid row, head row included: column 1 (module name), then columns 3 and
    ''' 4, the layout FileOpen parses back. The False argument truncates an existing file, and any
    ''' failure jumps to the handler, which only shows a message.
    ''' </summary>
    Private Sub SaveFile(Fichier As String)
        On Error GoTo ErrorHandler
        Dim n As Integer
        ' Crée un objet File Stream
        Dim hWriter As System.IO.StreamWriter = New System.IO.StreamWriter(Fichier, False)

        ' écrit les données dans le fichier
        For n = 0 To ModuleInfo.Rows.Count - 1
            ' A row holding NZ2FT-MT, 12 and 34 becomes the line NZ2FT-MT;12;34. A semicolon
            ' inside a value would shift the fields on reload, since FileOpen splits on the first
            ' two separators.
            hWriter.WriteLine(ModuleInfo.Rows(n).Cells.Item(1).Value & ";" & ModuleInfo.Rows(n).Cells.Item(3).Value & ";" & ModuleInfo.Rows(n).Cells.Item(4).Value)
        Next

        hWriter.Close()
        MsgBox("File saved !", vbInformation)
        Exit Sub
ErrorHandler:
        MsgBox("Erreur during save", vbCritical, "Error")
    End Sub
    ''' <summary>
    ''' The answer is kept in the shared result_Exit, which Ajout_Module tests later. On Yes the
    ''' station is reset before the file dialog opens, so cancelling the dialog still leaves the
    ''' cleared station.
    ''' </summary>
    Private Sub OpenConfigurationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenConfigurationToolStripMenuItem.Click
        Dim Msg_attention_Exit As String

        Msg_attention_Exit = "The configuration being edited will be erased !" & vbNewLine & "Are you sure you want to continue?"
        result_Exit = MessageBox.Show(Msg_attention_Exit, "Open Existing configuration", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
        If result_Exit = System.Windows.Forms.DialogResult.Yes Then
            StationOccuped_TXT.Visible = False
            Expended_Cycle_TXT.Visible = False
            Default_Value.Visible = True
            Minimum_Value.Visible = True
            Init_SliceIO()

            OpenFileDialog_module.Filter = "Slice IO File|*.SIO"
            OpenFileDialog_module.Title = "Open an existing configuration"
            OpenFileDialog_module.FilterIndex = 1
            OpenFileDialog_module.RestoreDirectory = True

            If OpenFileDialog_module.ShowDialog() = Windows.Forms.DialogResult.OK Then
                FileOpen(OpenFileDialog_module.FileName)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Clears the grid and module pictures and resets counters, labels and the header X position,
    ''' but only when more than one row exists. With zero or one row nothing changes, so a lone head
    ''' row and the header picture stay.
    ''' </summary>
    Private Sub Init_SliceIO()
        If ModuleInfo.Rows.Count > 1 Then ' A revoir
            Dim Compteur As Integer

            ' The row count is read before clearing. N rows hold N-1 module pictures in grille
            ' slots 0 to N-2, so 4 rows pass 2 and remove slots 0, 1 and 2.
            Compteur = ModuleInfo.Rows.Count
            ModuleInfo.Rows.Clear()

            ClearPictureBox(grille, Compteur - 2)

            Jeton_Info = False
            Close_Detection = False
            Total_Module_Mounted.Text = "Total Of Module(s) Mounted : 0"
            Input_Consumption_message.Text = "Input Consumption : No Error"
            Output_Consumption_message.Text = "Output Consumption : No Error"
            ' ClearPictureBox has already stepped these back once per picture; here they are set
            ' outright to their start values.
            Compteur_Module = 0
            Emplacement_Module_X = PictureBoxHeader.Location.X + PictureBoxHeader.Width ' Bord droit de l'image de tête

            LabelHeader.Text = ""
            Input_Size_Network.Visible = False
            Output_Size_Network.Visible = False
            Parameter_Size_Network.Visible = False
            Diagnostic_Size_Network.Visible = False
            Length_Txt.Text = "Length (mm) : 0 mm"

            Me.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Size_Buffer is the last index, inclusive, so it may not exceed the highest filled grille
    ''' slot. Each picture is taken off the form's controls before it is disposed.
    ''' </summary>
    Private Sub ClearPictureBox(pb() As PictureBox, Size_Buffer As Integer)
        ' Each removed picture is disposed, and also steps the X position back 20 px and lowers the
        ' module counter by one.
        For i As Integer = 0 To Size_Buffer
            Me.Controls.Remove(pb(i))
            pb(i).Dispose()
            Emplacement_Module_X = Emplacement_Module_X - 20
            Compteur_Module = Compteur_Module - 1
        Next i
    End Sub
    ''' <summary>
    ''' Reads the whole file into memory, then processes it line by line with a progress window.
    ''' Line i ends up in grid row i, so the first line must name a head module (index 0 to 5) to
    ''' create row 0, and each later line appends one module row. Any error, including the one
    ''' Read_LVI raises for an unknown name, lands in the handler. The progress window then closes,
    ''' rows already added stay, and no summary is shown.
    ''' </summary>
    Private Sub FileOpen(Fichier As String)
        On Error GoTo ErrorHandler
        Dim i As Integer
        Dim ListFile As New List(Of String)
        Dim Msg_Info_Open As String

        downloadFile.Show()
        Using sr As New System.IO.StreamReader(Fichier)
            Dim line As String = sr.ReadLine
            Do Until line Is Nothing
                ListFile.Add(line)
                line = sr.ReadLine
            Loop
        End Using

        ' The bar runs from 0 to the line count minus 1, matching the loop index i.
        downloadFile.ProgressBar_Open.Maximum = ListFile.Count - 1

        Msg_Info_Open = " INFORMATION : " & vbNewLine & vbNewLine
        ' The first line is the head, so a 5-line file reports 4 modules; exactly 2 lines give the
        ' singular wording.
        If ListFile.Count = 2 Then
            Msg_Info_Open = Msg_Info_Open & ListFile.Count - 1 & " module has been added on the configuration"
        Else
            Msg_Info_Open = Msg_Info_Open & ListFile.Count - 1 & " modules have been added on the configuration"
        End If

        For i = 0 To (ListFile.Count - 1)
            downloadFile.ProgressBar_Open.Value = i
            downloadFile.Refresh()
            Dim line As String = ListFile(i)
            Dim SubLineEqual As String = ";"
            Dim PositionSeparateurLine As Integer
            Dim PositionSeparateurLine_I_IN As Integer

            ' IndexOf is zero-based while Mid is one-based, hence the +2 offsets. For
            ' NZ2FT-MT;12;34 the separators sit at 8 and 11, giving Mid(line,1,8) = NZ2FT-MT,
            ' Mid(line,10,2) = 12 and Mid(line,13,3) = 34, with Mid stopping at the end of the
            ' line. A line without a semicolon gives -1, and Mid then raises on the negative
            ' length.
            PositionSeparateurLine = line.IndexOf(SubLineEqual)
            PositionSeparateurLine_I_IN = line.IndexOf(SubLineEqual, PositionSeparateurLine + 1)

            Dim LineFinal As String = Mid(line, 1, PositionSeparateurLine)
            Dim LineFinal_I_IN As String = Mid(line, PositionSeparateurLine + 2, PositionSeparateurLine_I_IN - PositionSeparateurLine - 1)
            Dim LineFinal_I_OUT As String = Mid(line, PositionSeparateurLine_I_IN + 2, Len(line) - PositionSeparateurLine_I_IN)

            ' Ajout_Module first fills cells 3 and 4 with computed values; the next two lines
            ' overwrite them with the values read from the file.
            Ajout_Module(Read_LVI(LineFinal))

            ModuleInfo.Rows(i).Cells.Item(3).Value = LineFinal_I_IN
            ModuleInfo.Rows(i).Cells.Item(4).Value = LineFinal_I_OUT
        Next i

        downloadFile.Close()
        result_Exit = MessageBox.Show(Msg_Info_Open, "SLice I/O Open existing configuration", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
ErrorHandler:
        MsgBox("Erreur during File opening !", vbCritical, "Error")
        downloadFile.Close()
    End Sub

    ''' <summary>
    ''' Opens RefreshDataExport modally, owned by this form.
    ''' </summary>
    Private Sub ExportCCLinkToGXWork3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportCCLinkToGXWork3ToolStripMenuItem.Click

        RefreshDataExport.ShowDialog(Me)

    End Sub
    ''' <summary>
    ''' Maps a module name to its Catalogue_Module index: 0 to 5 are head modules and 6 to 28 slice
    ''' modules, the split Ajout_Module relies on. An unknown name never returns the default 0,
    ''' because Case Else raises error 5 instead.
    ''' </summary>
    Private Function Read_LVI(STR_Module_Name As String) As Integer
        Read_LVI = 0
        Select Case STR_Module_Name
            Case "NZ2FT-PBV"
                Read_LVI = 0
            Case "NZ2FT-MT"
                Read_LVI = 1
            Case "NZ2FT-EIP"
                Read_LVI = 2
            Case "NZ2FT-GN"
                Read_LVI = 3
            Case "NZ2FT-PN"
                Read_LVI = 4
            Case "NZ2FT-BT"
                Read_LVI = 5
            Case "NZ2FTS4-4DE"
                Read_LVI = 6
            Case "NZ2FTS3-8DE"
                Read_LVI = 7
            Case "NZ2FTS1-16DE"
                Read_LVI = 8
            Case "NZ2FTS4-4TE"
                Read_LVI = 9
            Case "NZ2FTS2-8TE"
                Read_LVI = 10
            Case "NZ2FTS1-16TE"
                Read_LVI = 11
            Case "NZ2FTS-60AD4"
                Read_LVI = 12
            Case "NZ2FTS-60DA4"
                Read_LVI = 13
            Case "NZ2FTS-60RD4"
                Read_LVI = 14
            Case "NZ2FTS-D62P2"
                Read_LVI = 15
            Case "NZ2FTS-D66D1"
                Read_LVI = 16
            Case "NZ2FTPDI"
                Read_LVI = 17
            Case "NZ2FTPDO"
                Read_LVI = 18
            Case "NZ2FTS2-4A"
                Read_LVI = 19
            Case "NZ2FTS4-4D"
                Read_LVI = 20
            Case "NZ2FTS3-8D"
                Read_LVI = 21
            Case "NZ2FTS1-16D"
                Read_LVI = 22
            Case "NZ2FTS4-4T"
                Read_LVI = 23
            Case "NZ2FTS2-8T"
                Read_LVI = 24
            Case "NZ2FTS1-16T"
                Read_LVI = 25
            Case "NZ2FTS3-4R"
                Read_LVI = 26
            Case "NZ2FTS-60TD4"
                Read_LVI = 27
            Case "NZ2FT-C24"
                Read_LVI = 28
            Case Else
                ' After this message the error ends the load in FileOpen's handler, before the
                ' station is changed.
                MsgBox("Erreur during File opening ! - Module not found", vbCritical, "Error")
                Err.Raise(5)
        End Select
        Return Read_LVI
    End Function

    ''' <summary>
    ''' Places one catalogue entry on the station. A head (index 0 to 5) sets the header picture and
    ''' name and creates or overwrites grid row 0. A slice module (6 and up) is appended only when
    ''' some row already exists.
    ''' </summary>
    Private Sub Ajout_Module(mylvi As Integer)
        Dim ModuleFile As Module_Consumption

        ModuleFile = Catalogue_Module(mylvi)
        ModuleFile.Complete_Designation = ModuleFile.Module_Name & " (" & ModuleFile.Module_Designation & ")"

        ' The head cases differ only in picture and name; each shows again the four network size
        ' labels that Init_SliceIO hides.
        Select Case mylvi
            Case 0 ' Head Slice IO - A Revoir pour ajouter à la série
                PictureBoxHeader.Image = My.Resources.NZ2FT_PBV_module
                HeadModuleName = "NZ2FT-PBV"
                Input_Size_Network.Visible = True
                Output_Size_Network.Visible = True
                Parameter_Size_Network.Visible = True
                Diagnostic_Size_Network.Visible = True
            Case 1 ' Head Slice IO
                PictureBoxHeader.Image = My.Resources.NZ2FT_MT_module
                HeadModuleName = "NZ2FT-MT"
                Input_Size_Network.Visible = True
                Output_Size_Network.Visible = True
                Parameter_Size_Network.Visible = True
                Diagnostic_Size_Network.Visible = True
            Case 2 ' Head Slice IO 
                PictureBoxHeader.Image = My.Resources.NZ2FT_EIP_module
                HeadModuleName = "NZ2FT-EIP"
                Input_Size_Network.Visible = True
                Output_Size_Network.Visible = True
                Parameter_Size_Network.Visible = True
                Diagnostic_Size_Network.Visible = True
            Case 3 ' Head Slice IO
                PictureBoxHeader.Image = My.Resources.NZ2FT_GN_module
                HeadModuleName = "NZ2FT-GN"
                Input_Size_Network.Visible = True
                Output_Size_Network.Visible = True
                Parameter_Size_Network.Visible = True
                Diagnostic_Size_Network.Visible = True
            Case 4 ' Head Slice IO
                PictureBoxHeader.Image = My.Resources.NZ2FT_PN_module
                HeadModuleName = "NZ2FT-PN"
                Input_Size_Network.Visible = True
                Output_Size_Network.Visible = True
                Parameter_Size_Network.Visible = True
                Diagnostic_Size_Network.Visible = True
            Case 5 ' Head Slice IO 
                PictureBoxHeader.Image = My.Resources.NZ2FT_BT_module
                HeadModuleName = "NZ2FT-BT"
                Input_Size_Network.Visible = True
                Output_Size_Network.Visible = True
                Parameter_Size_Network.Visible = True
                Diagnostic_Size_Network.Visible = True
        End Select

        If mylvi < 6 Then
            TOOLTIP_Header.SetToolTip(PictureBoxHeader, ModuleFile.Complete_Designation)
            ' A new head replaces the current one in row 0 instead of adding a second head row, so
            ' module rows keep their indices.
            If ModuleInfo.Rows.Count = 0 Then
                ModuleInfo.Rows.Add(ModuleFile.Article_Number, ModuleFile.Module_Name, ModuleFile.Module_Designation, Calcul_Conso_ModuleV2_Inputs(ModuleFile, ModuleFile.Module_Type, 1), Calcul_Conso_ModuleV2_Outputs(ModuleFile, ModuleFile.Module_Type, 1))
            Else
                ModuleInfo.Rows(0).Cells.Item(0).Value = ModuleFile.Article_Number
                ModuleInfo.Rows(0).Cells.Item(1).Value = ModuleFile.Module_Name
                ModuleInfo.Rows(0).Cells.Item(2).Value = ModuleFile.Module_Designation
                ModuleInfo.Rows(0).Cells.Item(3).Value = Calcul_Conso_ModuleV2_Inputs(ModuleFile, ModuleFile.Module_Type, 1)
                ModuleInfo.Rows(0).Cells.Item(4).Value = Calcul_Conso_ModuleV2_Outputs(ModuleFile, ModuleFile.Module_Type, 1)

            End If

            LabelHeader.Text = ModuleFile.Module_Name
            ' Item takes column, then row: all six cells of the head row are locked, and its input
            ' and output cells are greyed.
            ModuleInfo.Item(0, 0).ReadOnly = True
            ModuleInfo.Item(1, 0).ReadOnly = True
            ModuleInfo.Item(2, 0).ReadOnly = True
            ModuleInfo.Item(3, 0).ReadOnly = True
            ModuleInfo.Item(4, 0).ReadOnly = True
            ModuleInfo.Item(5, 0).ReadOnly = True
            ModuleInfo.Item(3, 0).Style.BackColor = Color.LightGray
            ModuleInfo.Item(4, 0).Style.BackColor = Color.LightGray
        End If

        If mylvi > 5 Then
            ' With an empty grid the module is not added, which keeps row 0 for the head.
            If ModuleInfo.Rows.Count > 0 Then


                ModuleInfo.Rows.Add(ModuleFile.Article_Number, ModuleFile.Module_Name, ModuleFile.Module_Designation, Calcul_Conso_ModuleV2_Inputs(ModuleFile, ModuleFile.Module_Type, 1), Calcul_Conso_ModuleV2_Outputs(ModuleFile, ModuleFile.Module_Type, 1))
                ' The picture goes at the current X and grille slot. Incrementing afterwards makes
                ' Compteur_Module equal the new row's index: the first module takes slot 0 and row
                ' 1, and the counter becomes 1.
                Add_Module_Image(Emplacement_Module_X, PictureBoxHeader.Location.Y, Compteur_Module, mylvi)
                Compteur_Module = Compteur_Module + 1
                Emplacement_Module_X = Emplacement_Module_X + 20
                ModuleInfo.Item(0, Compteur_Module).ReadOnly = True
                ModuleInfo.Item(1, Compteur_Module).ReadOnly = True

                ' Module_Type decides which consumption column is fixed. Types 1, 3, 4 and 5 lock
                ' output column 4, types 2 and 6 lock input column 3, and NZ2FTPDI and NZ2FTPDO
                ' lock both whatever their type.
                If ModuleFile.Module_Type = 1 Or ModuleFile.Module_Type = 3 Or ModuleFile.Module_Type = 4 Or ModuleFile.Module_Type = 5 Then
                    ModuleInfo.Item(4, Compteur_Module).ReadOnly = True
                    ModuleInfo.Item(4, Compteur_Module).Style.BackColor = Color.LightGray
                End If

                If ModuleFile.Module_Type = 2 Or ModuleFile.Module_Type = 6 Then
                    ModuleInfo.Item(3, Compteur_Module).ReadOnly = True
                    ModuleInfo.Item(3, Compteur_Module).Style.BackColor = Color.LightGray
                End If
                If ModuleFile.Module_Name = "NZ2FTPDI" Or ModuleFile.Module_Name = "NZ2FTPDO" Then
                    ModuleInfo.Item(3, Compteur_Module).ReadOnly = True
                    ModuleInfo.Item(3, Compteur_Module).Style.BackColor = Color.LightGray
                    ModuleInfo.Item(4, Compteur_Module).ReadOnly = True
                    ModuleInfo.Item(4, Compteur_Module).Style.BackColor = Color.LightGray
                End If

            End If
        End If
        Me.Refresh()

        ' Runs only for the first head placed while result_Exit is still None. During a file load
        ' result_Exit holds Yes from the confirmation, so the block is skipped.
        If ModuleInfo.Rows.Count = 1 And Jeton_Info = False And result_Exit = DialogResult.None Then
            Jeton_Info = True

            If result_Exit = DialogResult.OK Then
                Jeton_Info = False
                I_L.HeaderText = "Connected Device Consumption  (mA)"
                I_S.HeaderText = "Load Consumption (mA)"
                Timer_Alerte.Enabled = False

                Default_Value.Visible = True
                Minimum_Value.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same confirmation as opening a file, stored in result_Exit. Init_SliceIO does
    ''' nothing when at most the head row is present, so the lines after it repeat the reset
    ''' unconditionally. They also drop the header picture, leaving an empty station in every case.
    ''' </summary>
    Private Sub NewConfigurationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewConfigurationToolStripMenuItem.Click
        Dim Msg_attention_Exit As String

        Msg_attention_Exit = "The configuration being edited will be erased !" & vbNewLine & "Are you sure you want to continue?"
        result_Exit = MessageBox.Show(Msg_attention_Exit, "Open Existing configuration", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
        If result_Exit = System.Windows.Forms.DialogResult.Yes Then
            StationOccuped_TXT.Visible = False
            Expended_Cycle_TXT.Visible = False
            Default_Value.Visible = True
            Minimum_Value.Visible = True
            Init_SliceIO()

            ModuleInfo.Rows.Clear()
            LabelHeader.Text = ""
            PictureBoxHeader.Image = Nothing
            Jeton_Info = False
            Close_Detection = False
            Total_Module_Mounted.Text = "Total Of Module(s) Mounted : 0"
            Input_Consumption_message.Text = "Input Consumption : No Error"
            Output_Consumption_message.Text = "Output Consumption : No Error"
            Compteur_Module = 0
            Emplacement_Module_X = PictureBoxHeader.Location.X + PictureBoxHeader.Width ' Bord droit de l'image de tête

            LabelHeader.Text = ""
            Input_Size_Network.Visible = False
            Output_Size_Network.Visible = False
            Parameter_Size_Network.Visible = False
            Diagnostic_Size_Network.Visible = False
            Length_Txt.Text = "Length (mm) : 0 mm"

            Me.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Creates the picture for one slice module at (X, Y), stores it in grille(Emplacement) and
    ''' adds it to the form. It is 22 px wide while callers step X by 20, so neighbouring pictures
    ''' overlap by 2 px.
    ''' </summary>
    Public Sub Add_Module_Image(X As Integer, Y As Integer, Emplacement As Integer, mylvi As Integer)
        Dim ModuleFile As Module_Consumption
        Dim MyImage As String
        Dim TxtConsumption As String
        Dim NewSize As Size
        Dim NewLocation As Point

        ModuleFile = Catalogue_Module(mylvi)

        NewSize.Width = 22
        NewSize.Height = 183

        grille(Emplacement) = New PictureBox
        NewLocation.X = X
        NewLocation.Y = Y

        grille(Emplacement).Size = NewSize
        grille(Emplacement).SizeMode = PictureBoxSizeMode.StretchImage

        grille(Emplacement).Location = NewLocation
        grille(Emplacement).Visible = True

        ' The resource key is the module name plus _module. ResourceManager.GetObject returns
        ' Nothing for an unknown key, which leaves the picture empty instead of failing.
        MyImage = ModuleFile.Module_Name & "_module"


        grille(Emplacement).Image = My.Resources.ResourceManager.GetObject(MyImage)
        ModuleFile.Complete_Designation = ModuleFile.Module_Name & " (" & ModuleFile.Module_Designation & ")"

        TOOLTIP_Module.SetToolTip(grille(Emplacement), ModuleFile.Complete_Designation)
        AddHandler grille(Emplacement).MouseClick, AddressOf Grille_MouseClick

        ' The catalogue currents are formatted as multi-line text and kept in the picture's Tag,
        ' alongside the tooltip and the click handler attached above.
        TxtConsumption = "Module Name : " & ModuleFile.Module_Name & vbNewLine
        TxtConsumption = TxtConsumption & "Module Article Number : " & ModuleFile.Article_Number & vbNewLine
        TxtConsumption = TxtConsumption & "Designation : " & ModuleFile.Module_Designation & vbNewLine
        TxtConsumption = TxtConsumption & "Module Input Consumption  : " & ModuleFile.I_in & " mA" & vbNewLine
        TxtConsumption = TxtConsumption & "Module Output Consumption  : " & ModuleFile.I_out & " mA" & vbNewLine
        TxtConsumption = TxtConsumption & "Module System Consumption  : " & ModuleFile.I_sys & " mA" & vbNewLine

        grille(Emplacement).Tag = TxtConsumption

        Me.Controls.Add(grille(Emplacement))
    End Sub

    ''' <summary>
    ''' Resets every module row, skipping head row 0, to the values Calcul_Conso_ModuleV2 computes
    ''' for its catalogue entry, and clears the column 5 check box. With only the head row nothing
    ''' happens.
    ''' </summary>
    Public Sub Automatic_Mini_Fill()
        Dim i As Integer

        If ModuleInfo.Rows.Count > 1 Then

            For i = 1 To ModuleInfo.Rows.Count - 1

                ' Module_Selected finds the catalogue entry from the name in column 1 of the same
                ' row.
                ModuleInfo.Rows(i).Cells.Item(3).Value = Calcul_Conso_ModuleV2_Inputs(Module_Selected(i), Module_Selected(i).Module_Type, 1)
                ModuleInfo.Rows(i).Cells.Item(4).Value = Calcul_Conso_ModuleV2_Outputs(Module_Selected(i), Module_Selected(i).Module_Type, 1)
                ModuleInfo.Rows(i).Cells.Item(5).Value = False

            Next i
        End If

    End Sub

    ''' <summary>
    ''' Fills every module row from MODULE_Tab and ticks column 5. Row i reads MODULE_Tab(i - 1)
    ''' because row 0 is the head, so MODULE_Tab needs one entry per module row, in grid order.
    ''' </summary>
    Public Sub Automatic_fill()
        Dim i As Integer

        If ModuleInfo.Rows.Count > 1 Then

            For i = 1 To ModuleInfo.Rows.Count - 1

                ModuleInfo.Rows(i).Cells.Item(3).Value = MODULE_Tab(i - 1).Defaut_Value_IN
                ModuleInfo.Rows(i).Cells.Item(4).Value = MODULE_Tab(i - 1).Defaut_Value_OUT
                ModuleInfo.Rows(i).Cells.Item(5).Value = True

            Next

        End If

    End Sub
    Private Sub ModuleInfo_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles ModuleInfo.CellContentClick

        ' RowIndex > 0 excludes both the column header (-1) and the head row (0); only the
        ' check box of column 5 flips the flag.
        If ModuleInfo.Rows.Count > 1 And e.RowIndex > 0 And e.ColumnIndex = 5 Then

            ' The flag is inverted first, so the branch below sees the new state. Ticked loads the
            ' MODULE_Tab defaults, with row i using entry i - 1; unticked restores the computed
            ' values, as Automatic_fill and Automatic_Mini_Fill do for all rows.
            ModuleInfo.Rows.Item(e.RowIndex).Cells.Item(5).Value = Not ModuleInfo.Rows(e.RowIndex).Cells.Item(5).Value

            If ModuleInfo.Rows(e.RowIndex).Cells.Item(5).Value = True Then
                ModuleInfo.Rows(e.RowIndex).Cells.Item(3).Value = MODULE_Tab(e.RowIndex - 1).Defaut_Value_IN
                ModuleInfo.Rows(e.RowIndex).Cells.Item(4).Value = MODULE_Tab(e.RowIndex - 1).Defaut_Value_OUT

            Else
                ModuleInfo.Rows.Item(e.RowIndex).Cells.Item(3).Value = Calcul_Conso_ModuleV2_Inputs(Module_Selected(e.RowIndex), Module_Selected(e.RowIndex).Module_Type, 1)
                ModuleInfo.Rows.Item(e.RowIndex).Cells.Item(4).Value = Calcul_Conso_ModuleV2_Outputs(Module_Selected(e.RowIndex), Module_Selected(e.RowIndex).Module_Type, 1)


            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns the catalogue object whose name matches column 1 of the given row. Only the 23 slice
    ''' module names have cases, so the head row and any unlisted name give Nothing.
    ''' </summary>
    Public Function Module_Selected(Position As Integer) As Module_Consumption

        Module_Selected = Nothing

        Select Case ModuleInfo.Rows(Position).Cells(1).Value
            Case "NZ2FTS4-4DE"
                Module_Selected = NZ2FTS4_4DE

            Case "NZ2FTS3-8DE"
                Module_Selected = NZ2FTS3_8DE

            Case "NZ2FTS1-16DE"
                Module_Selected = NZ2FTS1_16DE

            Case "NZ2FTS4-4TE"
                Module_Selected = NZ2FTS4_4TE

            Case "NZ2FTS2-8TE"
                Module_Selected = NZ2FTS2_8TE

            Case "NZ2FTS1-16TE"
                Module_Selected = NZ2FTS1_16TE

            Case "NZ2FTS-60AD4"
                Module_Selected = NZ2FTS_60AD4

            Case "NZ2FTS-60DA4"
                Module_Selected = NZ2FTS_60DA4

            Case "NZ2FTS-60RD4"
                Module_Selected = NZ2FTS_60RD4

            Case "NZ2FTS-D62P2"
                Module_Selected = NZ2FTS_D62P2

            Case "NZ2FTS-D66D1"
                Module_Selected = NZ2FTS_D66D1

            Case "NZ2FTPDI"
                Module_Selected = NZ2FTPDI

            Case "NZ2FTPDO"
                Module_Selected = NZ2FTPDO

            Case "NZ2FTS2-4A"
                Module_Selected = NZ2FTS2_4A

            Case "NZ2FTS4-4D"
                Module_Selected = NZ2FTS4_4D

            Case "NZ2FTS3-8D"
                Module_Selected = NZ2FTS3_8D

            Case "NZ2FTS1-16D"
                Module_Selected = NZ2FTS1_16D

            Case "NZ2FTS4-4T"
                Module_Selected = NZ2FTS4_4T

            Case "NZ2FTS2-8T"
                Module_Selected = NZ2FTS2_8T

            Case "NZ2FTS1-16T"
                Module_Selected = NZ2FTS1_16T

            Case "NZ2FTS3-4R"
                Module_Selected = NZ2FTS3_4R

            Case "NZ2FTS-60TD4"
                Module_Selected = NZ2FTS_60TD4
            Case "NZ2FT-C24"
                Module_Selected = NZ2FT_C24
        End Select

    End Function

    ''' <summary>
    ''' Asks for a .pdf path and hands it to PDF; nothing is written when the dialog is cancelled or
    ''' returns an empty name.
    ''' </summary>
    Private Sub ExportToPDFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToPDFToolStripMenuItem.Click

        SaveFileDialog_module.Filter = "PDF File|*.pdf"
        SaveFileDialog_module.Title = "Save a configuration"
        SaveFileDialog_module.FilterIndex = 1
        SaveFileDialog_module.RestoreDirectory = True

        If SaveFileDialog_module.ShowDialog() = Windows.Forms.DialogResult.OK And SaveFileDialog_module.FileName <> "" Then
            PDF(SaveFileDialog_module.FileName)
        End If

    End Sub

End Class
