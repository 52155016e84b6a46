' Lets the user build a station by dragging catalogue entries from ListView1 onto the form: a head
' module fills row 0 of the ModuleInfo grid, and each later slice module adds a grid row and a
' small picture in a horizontal strip. The index of the dragged item travels through the shared
' field lvi, and Catalogue_Module turns that index into a Module_Consumption record. The
' head-and-slice layout relies on grille slot i matching grid row i+1, with Compteur_Module
' counting the slices and Emplacement_Module_X holding the next strip position. Clicking a picture
' offers remove, info or cancel, and any grid change calls Creation_Zone. Option Compare Text
' makes string "=" comparisons in this file case-insensitive.
Option Compare Text

Partial Public Class SliceIO_Main
    Inherits System.Windows.Forms.Form

    Private Sub SliceIO_Main_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' Only drags started by ListView1_ItemDrag carry this format, so other drops, such as
        ' files, are refused.
        If e.Data.GetDataPresent("System.Windows.Forms.ListViewItem") Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub SliceIO_Main_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        ' Ajout_Module reads the shared lvi set when the drag started, not the dropped DataObject,
        ' so both hold the same index.
        Ajout_Module()
        Automatic_fill()
    End Sub

    Private Sub Ajout_Module()

        ' Catalogue indices 0 to 5 are head modules and 6 to 28 are slices; Catalogue_Module
        ' returns NO_MODULE for any other index.
        Dim Module_select As Module_Consumption

        ' Updates NetWork size
        Module_select = Catalogue_Module(lvi)
        Module_select.Complete_Designation = Module_select.Module_Name & " (" & Module_select.Module_Designation & ")"

        ' Each head index shows its own header picture and name and makes the four network-size
        ' controls visible; slice indices match no case and leave the header as it was.
        Select Case lvi

            Case 0

                PictureBoxHeader.Image = My.Resources.NZ2FT_PBV_module
                HeadModuleName = "NZ2FT-PBV"
                Input_Size_Network.Visible = True
                Output_Size_Network.Visible = True
                Parameter_Size_Network.Visible = True
                Diagnostic_Size_Network.Visible = True

            Case 1

                PictureBoxHeader.Image = My.Resources.NZ2FT_MT_module ' Module picture inside
                HeadModuleName = "NZ2FT-MT"
                Input_Size_Network.Visible = True
                Output_Size_Network.Visible = True
                Parameter_Size_Network.Visible = True
                Diagnostic_Size_Network.Visible = True

            Case 2

                PictureBoxHeader.Image = My.Resources.NZ2FT_EIP_module ' Module picture inside
                HeadModuleName = "NZ2FT-EIP"
                Input_Size_Network.Visible = True
                Output_Size_Network.Visible = True
                Parameter_Size_Network.Visible = True
                Diagnostic_Size_Network.Visible = True

            Case 3

                PictureBoxHeader.Image = My.Resources.NZ2FT_GN_module
                HeadModuleName = "NZ2FT-GN"
                Input_Size_Network.Visible = True
                Output_Size_Network.Visible = True
                Parameter_Size_Network.Visible = True
                Diagnostic_Size_Network.Visible = True

            Case 4

                PictureBoxHeader.Image = My.Resources.NZ2FT_PN_module
                HeadModuleName = "NZ2FT-PN"
                Input_Size_Network.Visible = True
                Output_Size_Network.Visible = True
                Parameter_Size_Network.Visible = True
                Diagnostic_Size_Network.Visible = True

            Case 5

                PictureBoxHeader.Image = My.Resources.NZ2FT_BT_module
                HeadModuleName = "NZ2FT-BT"
                Input_Size_Network.Visible = True
                Output_Size_Network.Visible = True
                Parameter_Size_Network.Visible = True
                Diagnostic_Size_Network.Visible = True

        End Select

        ' Updates Module Information

        If lvi < 6 Then

            TOOLTIP_Header.SetToolTip(PictureBoxHeader, Module_select.Complete_Designation)

            ' A head dropped onto an empty grid creates row 0; a later head overwrites row 0 in
            ' place, so the slice rows below it are kept.
            If (ModuleInfo.Rows.Count = 0) Then
                ' Ajout du nouveau module
                ModuleInfo.Rows.Add(Module_select.Article_Number, Module_select.Module_Name, Module_select.Module_Designation,
                                Calcul_Conso_ModuleV2_Inputs(Module_select, Module_select.Module_Type, 1), Calcul_Conso_ModuleV2_Outputs(Module_select, Module_select.Module_Type, 1))
            Else
                ModuleInfo.Rows(0).Cells(0).Value = Module_select.Article_Number ' Insertion of values for module
                ModuleInfo.Rows(0).Cells(1).Value = Module_select.Module_Name
                ModuleInfo.Rows(0).Cells(2).Value = Module_select.Module_Designation
                ' Calculated with the head's own type, as for the first head.
                ModuleInfo.Rows(0).Cells(3).Value = Calcul_Conso_ModuleV2_Inputs(Module_select, Module_select.Module_Type, 1)
                ModuleInfo.Rows(0).Cells(4).Value = Calcul_Conso_ModuleV2_Outputs(Module_select, Module_select.Module_Type, 1)
            End If

            ' Row 0 is locked in all six columns so the head's values cannot be edited, and the
            ' two computed consumption cells are greyed to show this.
            LabelHeader.Text = Module_select.Module_Name
            ModuleInfo.Item(0, 0).ReadOnly = True
            ModuleInfo.Item(1, 0).ReadOnly = True
            ModuleInfo.Item(2, 0).ReadOnly = True
            ModuleInfo.Item(3, 0).ReadOnly = True
            ModuleInfo.Item(4, 0).ReadOnly = True
            ModuleInfo.Item(5, 0).ReadOnly = True
            ModuleInfo.Item(3, 0).Style.BackColor = Color.LightGray
            ModuleInfo.Item(4, 0).Style.BackColor = Color.LightGray
        End If

        ' A slice is only accepted once a head row exists, so row 0 always belongs to the head.
        If lvi > 5 Then

            If ModuleInfo.Rows.Count > 0 Then
                ' Rows.Add raises RowsAdded, which runs Creation_Zone before the read-only
                ' settings below are applied.
                ModuleInfo.Rows.Add(Module_select.Article_Number, Module_select.Module_Name, Module_select.Module_Designation,
                                Calcul_Conso_ModuleV2_Inputs(Module_select, Module_select.Module_Type, 1), Calcul_Conso_ModuleV2_Outputs(Module_select, Module_select.Module_Type, 1))

                ' The picture goes into slot Compteur_Module before the counter moves up; for
                ' example, with no slices yet, the picture fills grille(0) and the counter becomes
                ' 1, which is the index of the row just added.
                Add_Module_Image(Emplacement_Module_X, Me.PictureBoxHeader.Location.Y, Compteur_Module)

                Compteur_Module += 1
                ' Each slice picture sits 20 pixels to the right of the previous one;
                ' Remove_Module_Image moves this position back by the same step.
                Emplacement_Module_X = Emplacement_Module_X + 20

                ' After the increment, Compteur_Module is the row index of the new slice, so these
                ' cells lock that slice's article number and name.
                ModuleInfo.Item(0, Compteur_Module).ReadOnly = True
                ModuleInfo.Item(1, Compteur_Module).ReadOnly = True

                ' Types 1, 3, 4 and 5 have no output consumption (Calcul_Conso_ModuleV2_Outputs
                ' returns 0 for them), so column 4 is locked and greyed.
                If (Module_select.Module_Type = 1) Or (Module_select.Module_Type = 3) Or (Module_select.Module_Type = 4) Or (Module_select.Module_Type = 5) Then 'Bus cycle, Gateway, Bus Terminal
                    ModuleInfo.Item(4, Compteur_Module).ReadOnly = True
                    ModuleInfo.Item(4, Compteur_Module).Style.BackColor = Color.LightGray
                End If

                ' Types 2 and 6 have their inputs column locked instead and keep column 4
                ' editable.
                If (Module_select.Module_Type = 2) Or (Module_select.Module_Type = 6) Then ' Output and Power out Module
                    ModuleInfo.Item(3, Compteur_Module).ReadOnly = True
                    ModuleInfo.Item(3, Compteur_Module).Style.BackColor = Color.LightGray
                End If

                ' Bouton detailed installation possible --> Output VS Power Out - Inputs VS Power in
                If Module_select.Module_Name = "NZ2FTPDI" Or Module_select.Module_Name = "NZ2FTPDO" Then
                    ' These two modules get both consumption columns locked, whatever their type.
                    ModuleInfo.Item(3, Compteur_Module).ReadOnly = True
                    ModuleInfo.Item(3, Compteur_Module).Style.BackColor = Color.LightGray
                    ModuleInfo.Item(4, Compteur_Module).ReadOnly = True
                    ModuleInfo.Item(4, Compteur_Module).Style.BackColor = Color.LightGray
                End If


            Else
                MessageBox.Show("Please select Head Module before !", "Selection Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        End If

        Me.Refresh()

        ' The guide is shown only while the head is the sole row and no dialog result has been
        ' stored yet; once OK is clicked, result_Exit no longer equals None, so the guide does not
        ' come back later in the session.
        If (ModuleInfo.Rows.Count = 1) And (Jeton_Info = False) And (result_Exit = Windows.Forms.DialogResult.None) Then
            ' The timer makes the two editable column headers blink until the user confirms the
            ' message.
            Timer_Alerte.Enabled = True
            Dim msg As String = ""
            msg = "        Please adjust power supply for each module added                  (Blinking columns)." & vbCrLf & vbCrLf & vbCrLf
            msg = msg & "- For input module: adjust ""Connected Device Consumption"". The total current of connected sensors on the module must be added to the actual value of the module." & vbCrLf & " If total current is unknow, please use default value." & vbCrLf & vbCrLf
            msg = msg & "- For output module: adjust ""Load Consumption"" .               The total current of connected actuators on the module must be added to the actual value." & vbCrLf & " If total current is unknow, please use default value." & vbCrLf & vbCrLf
            msg = msg & "IMPORTANT : Defaut value is use when a new module is selected now." & vbCrLf & vbCrLf

            result_Exit = MessageBox.Show(msg, "Information - How to set each module", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Jeton_Info = True

            ' On OK the headers get their fixed text back, blinking stops, and the default and
            ' minimum value columns appear.
            If result_Exit = Windows.Forms.DialogResult.OK Then
                Jeton_Info = False
                Me.I_L.HeaderText = "Connected Device Consumption  (mA)"
                Me.I_S.HeaderText = "Load Consumption (mA)"
                Timer_Alerte.Enabled = False
                Me.Default_Value.Visible = True
                Me.Minimum_Value.Visible = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Each picture is a 22 by 183 pixel PictureBox that shows a resource named after the module
    ''' with "_module" appended, carries a tooltip, and has a click handler that selects it for
    ''' removal or info.
    ''' </summary>
    Public Sub Add_Module_Image(X As Integer, Y As Integer, Emplacement As Integer)
        ' Add Picture for every Modules added (shortcut to do better)
        Dim Position As Point
        Dim Taille As Size

        Dim Module_select As Module_Consumption

        ' The module comes from the shared lvi again, so this must run while lvi still holds the
        ' index of the item being added.
        Module_select = Catalogue_Module(lvi)
        Taille.Width = 22
        Taille.Height = 183
        grille(Emplacement) = New PictureBox
        Position.X = X      'ex D 125
        Position.Y = Y      'ex D 87
        grille(Emplacement).Size = Taille
        grille(Emplacement).SizeMode = PictureBoxSizeMode.StretchImage
        grille(Emplacement).Location = Position
        grille(Emplacement).Visible = True

        Dim imageName As String
        imageName = Module_select.Module_Name & "_module"
        ' GetObject returns Nothing when no resource has that name, and the picture is then left
        ' empty.
        grille(Emplacement).Image = My.Resources.ResourceManager.GetObject(imageName)
        ' Ajout d'un tooltip sur chaque images de modules
        Module_select.Complete_Designation = Module_select.Module_Name & " (" & Module_select.Module_Designation & ")"
        TOOLTIP_Module.SetToolTip(grille(Emplacement), Module_select.Complete_Designation)

        ' Selection of the image where the mouse is (allow to know which one we want to delete)
        AddHandler grille(Emplacement).MouseClick, AddressOf Grille_MouseClick

        ' Read data in module name
        Dim Caracteristiques_of_current_module As String
        ' The Tag text built here is what Module_Info_BP_Click displays for this picture.
        Caracteristiques_of_current_module = "Module Name : " & Module_select.Module_Name & vbCrLf
        Caracteristiques_of_current_module = Caracteristiques_of_current_module & "Module Article Number : " & Module_select.Article_Number & vbCrLf
        Caracteristiques_of_current_module = Caracteristiques_of_current_module & "Designation : " & Module_select.Module_Designation & vbCrLf
        Caracteristiques_of_current_module = Caracteristiques_of_current_module & "Module Input Consumption  : " & Module_select.I_in & " mA" & vbCrLf
        Caracteristiques_of_current_module = Caracteristiques_of_current_module & "Module Output Consumption  : " & Module_select.I_out & " mA" & vbCrLf
        Caracteristiques_of_current_module = Caracteristiques_of_current_module & "Module System Consumption  : " & Module_select.I_sys & " mA" & vbCrLf
        grille(Emplacement).Tag = Caracteristiques_of_current_module
        'Add data in picture

        Me.Controls.Add(grille(Emplacement))

    End Sub

    ''' <summary>
    ''' Maps the clicked picture back to its slot through Array.IndexOf on grille and stores it in
    ''' Index_Module, which the remove and info buttons read.
    ''' </summary>
    Private Sub Grille_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Dim cur_Grille As PictureBox
        cur_Grille = sender
        Index_Module = Array.IndexOf(grille, cur_Grille)

        ' Add Remove Module Button - Module Info - cancel
        Remove_module_BP.Visible = True
        Cancel_BP.Visible = True
        Module_Info_BP.Visible = True

        Dim Button_Position As Point
        ' The three buttons are stacked over the clicked picture at offsets of 100, 122 and 143
        ' pixels from its top, at its left edge.
        Button_Position.X = cur_Grille.Location.X + 0
        Button_Position.Y = cur_Grille.Location.Y + 100
        Remove_module_BP.Location = Button_Position

        Button_Position.Y = cur_Grille.Location.Y + 122
        Module_Info_BP.Location = Button_Position

        Button_Position.Y = cur_Grille.Location.Y + 143
        Cancel_BP.Location = Button_Position

    End Sub

    ''' <summary>
    ''' Keeps the strip free of gaps by moving the image, Tag and tooltip of each later slot down by
    ''' one and then removing the last picture control rather than the clicked one. For example,
    ''' with three slices (counter 3) and slot 1 clicked, slot 1 takes slot 2's content, grid row 2
    ''' is removed, grille(2) leaves the form, the counter becomes 2 and the X position goes back 20
    ''' pixels.
    ''' </summary>
    Public Sub Remove_Module_Image()
        ' This sub Remove the Module image selected and and the associate row in table

        For i = Index_Module To Compteur_Module - 2 'Removing one row in table include column header
            grille(i).Image = grille(i + 1).Image
            grille(i).Tag = grille(i + 1).Tag
            ' remove old tooltip and replace it with the last module added
            TOOLTIP_Module.SetToolTip(grille(i), TOOLTIP_Module.GetToolTip(grille(i + 1)))
        Next

        ' The +1 skips the head in row 0, because slot i belongs to row i+1; this removal raises
        ' RowsRemoved and so runs Creation_Zone.
        ModuleInfo.Rows.Remove(ModuleInfo.Rows(Index_Module + 1))
        Me.Controls.Remove(grille(Compteur_Module - 1))
        Me.Refresh()

        Compteur_Module -= 1
        Emplacement_Module_X -= 20

    End Sub

    ''' <summary>
    ''' Maps a ListView index to its catalogue record, so the case order must follow the order of
    ''' the items in ListView1; NO_MODULE is the result for any unlisted index.
    ''' </summary>
    Private Function Catalogue_Module(Position As Integer) As Module_Consumption
        ' create module according to it type
        Catalogue_Module = NO_MODULE
        Select Case Position

            Case 0

                Catalogue_Module = NZ2FT_PBV

            Case 1

                Catalogue_Module = NZ2FT_MT

            Case 2

                Catalogue_Module = NZ2FT_EIP

            Case 3

                Catalogue_Module = NZ2FT_GN

            Case 4

                Catalogue_Module = NZ2FT_PN

            Case 5

                Catalogue_Module = NZ2FT_BT

            Case 6

                Catalogue_Module = NZ2FTS4_4DE

            Case 7

                Catalogue_Module = NZ2FTS3_8DE

            Case 8

                Catalogue_Module = NZ2FTS1_16DE

            Case 9

                Catalogue_Module = NZ2FTS4_4TE

            Case 10

                Catalogue_Module = NZ2FTS2_8TE

            Case 11

                Catalogue_Module = NZ2FTS1_16TE

            Case 12

                Catalogue_Module = NZ2FTS_60AD4

            Case 13

                Catalogue_Module = NZ2FTS_60DA4

            Case 14

                Catalogue_Module = NZ2FTS_60RD4

            Case 15

                Catalogue_Module = NZ2FTS_D62P2

            Case 16

                Catalogue_Module = NZ2FTS_D66D1

            Case 17

                Catalogue_Module = NZ2FTPDI

            Case 18

                Catalogue_Module = NZ2FTPDO

            Case 19

                Catalogue_Module = NZ2FTS2_4A

            Case 20

                Catalogue_Module = NZ2FTS4_4D

            Case 21

                Catalogue_Module = NZ2FTS3_8D

            Case 22

                Catalogue_Module = NZ2FTS1_16D

            Case 23

                Catalogue_Module = NZ2FTS4_4T

            Case 24

                Catalogue_Module = NZ2FTS2_8T

            Case 25

                Catalogue_Module = NZ2FTS1_16T

            Case 26

                Catalogue_Module = NZ2FTS3_4R

            Case 27

                Catalogue_Module = NZ2FTS_60TD4

            Case 28

                Catalogue_Module = NZ2FT_C24

        End Select

    End Function

    ''' <summary>
    ''' After removal the three buttons are hidden, so a new picture must be clicked before another
    ''' removal.
    ''' </summary>
    Private Sub Remove_module_BP_Click(sender As Object, e As EventArgs) Handles Remove_module_BP.Click

        Remove_Module_Image()

        Remove_module_BP.Visible = False
        Cancel_BP.Visible = False
        Module_Info_BP.Visible = False

    End Sub

    Private Sub Cancel_BP_Click(sender As Object, e As EventArgs) Handles Cancel_BP.Click
        Remove_module_BP.Visible = False
        Cancel_BP.Visible = False
        Module_Info_BP.Visible = False
    End Sub

    Private Sub Module_Info_BP_Click(sender As Object, e As EventArgs) Handles Module_Info_BP.Click
        Remove_module_BP.Visible = False
        Cancel_BP.Visible = False
        Module_Info_BP.Visible = False
        ' Shows the Tag built in Add_Module_Image for the slot last chosen in Grille_MouseClick.
        MsgBox(grille(Index_Module).Tag, vbInformation, "Module Information")
    End Sub

    Private Sub ListView1_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles ListView1.ItemDrag
        ' nom is refreshed only for items below index 5; lvi is set for every item.
        If (ListView1.FocusedItem.Index < 5) Then
            nom = ListView1.SelectedItems(0).Tag
            lvi = ListView1.FocusedItem.Index
        Else : lvi = ListView1.FocusedItem.Index
        End If

        ' The payload is the index alone, in the format that SliceIO_Main_DragEnter checks for.
        sender.DoDragDrop(New DataObject("System.Windows.Forms.ListViewItem", lvi), DragDropEffects.Copy)

    End Sub

    ''' <summary>
    ''' Works out the input-side current of a module from its type, with g multiplying the
    ''' per-module supply term; Ajout_Module always passes 1. Types 0, 3 and 4 give I_sys alone,
    ''' types 1, 2, 5 and 6 give I_sys + I_in + I_s × g, so I_sys 10, I_in 20 and I_s 5 give 35. Any
    ''' other type matches no case and returns 0.
    ''' </summary>
    Private Function Calcul_Conso_ModuleV2_Inputs(ModuleData As Module_Consumption, Type As Integer, g As Integer) As Integer
        Select Case Type
            Case 0      'fixation sur rail / It's go with Case in the sub
                Calcul_Conso_ModuleV2_Inputs = ModuleData.I_sys
            Case 1      'Bus Cycle
                Calcul_Conso_ModuleV2_Inputs = ModuleData.I_sys + ModuleData.I_in + (ModuleData.I_s * g)
            Case 2      'Interface
                Calcul_Conso_ModuleV2_Inputs = ModuleData.I_sys + ModuleData.I_in + (ModuleData.I_s * g)
            Case 3      'Gateway
                Calcul_Conso_ModuleV2_Inputs = ModuleData.I_sys
            Case 4      'Bus terminal
                Calcul_Conso_ModuleV2_Inputs = ModuleData.I_sys 'for first and endplate: return to 0 out
            Case 5      'Input
                Calcul_Conso_ModuleV2_Inputs = ModuleData.I_sys + ModuleData.I_in + (ModuleData.I_s * g)
            Case 6      'Power IO
                Calcul_Conso_ModuleV2_Inputs = ModuleData.I_sys + ModuleData.I_in + (ModuleData.I_s * g)
        End Select

    End Function

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click

        If MessageBox.Show("Do you want to close the application ?", "Close The Application", MessageBoxButtons.YesNo,
          MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            ' The flag is set before Application.Exit, so code that handles closing can tell that
            ' the user confirmed the exit here.
            Close_Detection = True
            Application.Exit()
        End If

    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Only types 2 and 6 carry an output current, I_out + I_l × g; for example, I_out 15 and I_l
    ''' 30 with g 1 give 45, and every other type gives 0.
    ''' </summary>
    Private Function Calcul_Conso_ModuleV2_Outputs(ModuleData As Module_Consumption, Type As Integer, g As Integer) As Integer
        Select Case Type
            Case 0      'fixation sur rail
                Calcul_Conso_ModuleV2_Outputs = 0
            Case 1      'Bus Cycle
                Calcul_Conso_ModuleV2_Outputs = 0
            Case 2      'Interface
                Calcul_Conso_ModuleV2_Outputs = ModuleData.I_out + (ModuleData.I_l * g)
            Case 3      'Gateway
                Calcul_Conso_ModuleV2_Outputs = 0
            Case 4      'Bus terminal 
                Calcul_Conso_ModuleV2_Outputs = 0 ' for last module and endplate: return to 0 out
            Case 5      'Input
                Calcul_Conso_ModuleV2_Outputs = 0
            Case 6      'Power Out(Output)
                Calcul_Conso_ModuleV2_Outputs = ModuleData.I_out + (ModuleData.I_l * g)
        End Select

    End Function

    ''' <summary>
    ''' Creation_Zone runs on every cell edit, and also on row adds and removes, so its results
    ''' follow each change in the grid.
    ''' </summary>
    Private Sub ModuleInfo_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles ModuleInfo.CellValueChanged
        Creation_Zone()
    End Sub

    ''' <summary>
    ''' Writes a semicolon-separated report: one line per grid row, the module count and the total
    ''' length, station details for a BT head, then a per-article quantity table from ListeOfData.
    ''' The file is replaced if it exists.
    ''' </summary>
    Private Sub CreerFichier(ByVal Fichier As String) 'Create file and write production information
        Dim x As Integer
        ' The base length of 71.5 mm plus 11.5 mm per row, less one step, gives the total length;
        ' with a head and three slices, 71.5 + 4 × 11.5 − 11.5 = 106 mm.
        Dim Slice_length As Single = 71.5 '(5 size and 65 length)
        Dim data_product() As Product_Information
        On Error GoTo Erreur 'affichage d'un message si erreur
        Dim hWriter As New IO.StreamWriter(Fichier, False)

        hWriter.WriteLine("POSITION;" & "DESIGNATION;" & "DESCRIPTION")

        For x = 0 To ModuleInfo.Rows.Count - 1
            hWriter.WriteLine(x & ";" & ModuleInfo.Rows(x).Cells(1).Value & ";" & ModuleInfo.Rows(x).Cells(2).Value)
            Slice_length = Slice_length + 11.5
        Next
        hWriter.WriteLine()
        If ModuleInfo.Rows.Count > 1 Then
            ' The head row is not counted, so the total is the number of slices.
            hWriter.WriteLine(";;;Total of modules: " & ModuleInfo.Rows.Count - 1)
        Else
            hWriter.WriteLine(";;;Total of modules: 0")
        End If

        hWriter.WriteLine(";;;Total Lenght (including End bracket and End plate): " & Slice_length - 11.5 & " mm")
        hWriter.WriteLine("") 'Empty line

        ' Reading row 0 with an empty grid throws and jumps to Erreur, so a head must be placed
        ' before saving.
        If ModuleInfo.Rows(0).Cells(1).Value = "NZ2FT-BT" Then
            hWriter.WriteLine(";;;" & StationOccuped_TXT.Text)
            hWriter.WriteLine(";;;" & Expended_Cycle_TXT.Text)
            hWriter.WriteLine("") 'Empty line
        End If
        hWriter.WriteLine()
        hWriter.WriteLine()
        hWriter.WriteLine()
        hWriter.WriteLine("Total Of Modules :")
        hWriter.WriteLine()
        hWriter.WriteLine("ARTICLE NUMBER" & ";" & "DESIGNATION" & ";" & "QUANTITY")

        data_product = ListeOfData()

        ' data_product is indexed by grid row count, so ListeOfData must return at least as many
        ' entries as the grid has rows; only lines with a positive quantity are written.
        For i = 0 To ModuleInfo.Rows.Count - 1
            If data_product(i).Quantity > 0 Then
                hWriter.WriteLine(data_product(i).Article_Number & ";" & data_product(i).Module_Name & ";" & data_product(i).Quantity) 'write in the file
            End If
        Next
        hWriter.WriteLine()
        hWriter.WriteLine()
        hWriter.WriteLine(";;;This file was created using Slice I/O Configurator Software")
        hWriter.Close()
        MsgBox("File saved !", MsgBoxStyle.Information) 'Display a message when file is created
        Exit Sub

Erreur:
        ' Releases the file when the error came after it was opened.
        If hWriter IsNot Nothing Then hWriter.Close()
        MsgBox("Erreur during save", vbCritical, "Error") 'display a message when error and Interupt the sub
    End Sub

    Private Sub ModuleInfo_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles ModuleInfo.RowsRemoved
        Creation_Zone()
    End Sub

    Private Sub ManualToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ManualToolStripMenuItem.Click

        Dim filename As String
        ' The manual is expected next to the executable, and Process.Start opens it with whatever
        ' program the system links to PDF files.
        filename = My.Application.Info.DirectoryPath & "\NZ2FT_Slice.pdf"

        Try
            System.Diagnostics.Process.Start(filename)
        Catch ex As System.Exception
            Windows.Forms.MessageBox.Show("File named <NZ2FT_Slice.pdf> is not found !!" & Microsoft.VisualBasic.vbCrLf & ex.Message & ".", "File Is Missing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Each tick swaps the two headers between their text and a blank, which makes them blink while
    ''' Timer_Alerte is enabled.
    ''' </summary>
    Private Sub Timer_Alerte_Tick(sender As Object, e As EventArgs) Handles Timer_Alerte.Tick
        If jeton_text_Alert Then
            Me.I_L.HeaderText = "Connected Device Consumption  (mA)"
            Me.I_S.HeaderText = "Load Consumption (mA)"
        Else
            Me.I_L.HeaderText = " "
            Me.I_S.HeaderText = " "
        End If
        jeton_text_Alert = Not jeton_text_Alert

    End Sub

    Private Sub ModuleInfo_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles ModuleInfo.RowsAdded
        ' Adding rows also recalculates the zone, matching the edit and remove handlers.
        Creation_Zone()
    End Sub
End Class
