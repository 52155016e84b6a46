Imports Xunit

Public Class MainWindowTests

    <Fact>
    Sub StartShowsTheCatalogueAndAnEmptyZoneTable()
        ' Each test builds a window through StartMainWindow, and the window it returns must also
        ' be the one DefaultForm finds under the form name, because a later test reads a window
        ' back only by that name.
        Dim main = StartMainWindow()
        Assert.Same(main, DefaultForm("SliceIO_Main"))
        Assert.True(main.Visible)
        Dim list As ListView = Member(main, "ListView1")
        ' Each catalogue entry holds the model on its first line and a description after a CR LF,
        ' so splitting on Chr(13) and keeping part 0 leaves only the model names, checked here in
        ' display order.
        Dim names = list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text.Split(Chr(13))(0)).ToArray()
        Assert.Equal({"NZ2FT-PBV", "NZ2FT-MT", "NZ2FT-EIP", "NZ2FT-GN", "NZ2FT-PN", "NZ2FT-BT",
                      "NZ2FTS4-4DE", "NZ2FTS3-8DE", "NZ2FTS1-16DE", "NZ2FTS4-4TE", "NZ2FTS2-8TE", "NZ2FTS1-16TE",
                      "NZ2FTS-60AD4", "NZ2FTS-60DA4", "NZ2FTS-60RD4", "NZ2FTS-D62P2", "NZ2FTS-D66D1", "NZ2FTPDI",
                      "NZ2FTPDO", "NZ2FTS2-4A", "NZ2FTS4-4D", "NZ2FTS3-8D", "NZ2FTS1-16D", "NZ2FTS4-4T",
                      "NZ2FTS2-8T", "NZ2FTS1-16T", "NZ2FTS3-4R", "NZ2FTS-60TD4", "NZ2FT-C24"}, names)
        Assert.Equal("NZ2FT-BT" & vbCrLf & "(CCLINK V1.11/V2.0)", list.Items(5).Text)
        Assert.Equal("NZ2FTS4-4DE" & vbCrLf & "(4 Digital Inputs Source)", list.Items(6).Text)
        ' ZoneText rows read as zone name, input current and output current joined by semicolons,
        ' so a fresh window has one zone with nothing drawn from it.
        Assert.Equal({"ZONE 1;0;0"}, ZoneText(main))
    End Sub

    <Fact>
    Sub DoubleClickOnAHeadPutsItFirstAndShowsTheBlinkingInformation()
        Dim main = StartMainWindow()
        Dim alert As Timer = Member(main, "Timer_Alerte")
        Dim blinking As Boolean
        ' The callback runs while the information box is still open, so blinking records the alert
        ' timer's state at that moment: the timer must be on during the box and off once it is
        ' dismissed.
        Dim said = Answer(Sub() DoubleClick(main, "NZ2FT-PBV"),
                          Function(dialog)
                              blinking = alert.Enabled
                              Return DialogResult.OK
                          End Function)
        Assert.StartsWith("Information - How to set each module:", said.Single())
        Assert.True(blinking)
        Assert.False(alert.Enabled)
        Assert.Equal("Load Consumption (mA)", CType(Member(main, "I_S"), DataGridViewColumn).HeaderText)
        Assert.NotNull(CType(Member(main, "PictureBoxHeader"), PictureBox).Image)
        ' RowText joins the chosen grid columns with semicolons; the double-clicked head lands in
        ' row 0, and its 100 in column 3 is the whole zone 1 input total asserted at the end.
        Assert.Equal("473222;NZ2FT-PBV;Profibus Head module;100;0", RowText(Grid(main), 0, 0, 1, 2, 3, 4))
        Assert.Equal("NZ2FT-PBV", TextOf(main, "LabelHeader"))
        Assert.Equal("Inputs Size (bytes) = 0", TextOf(main, "Input_Size_Network"))
        Assert.True(CType(Member(main, "Input_Size_Network"), Control).Visible)
        Assert.Equal({"ZONE 1;100;0"}, ZoneText(main))
    End Sub

    <Fact>
    Sub DragAndDropAddsTheHeadThenASlice()
        Dim main = StartMainWindow()
        Dim said = Answer(Sub()
                              For Each name In {"NZ2FT-MT", "NZ2FTS3-8DE"}
                                  Dim drop = Drag(main, name)
                                  ' DragEnter has to set the effect to Copy before DragDrop runs,
                                  ' and the same pair adds the head and then the slice, yet only
                                  ' one message is raised across both drops.
                                  Run(main, "SliceIO_Main_DragEnter", main, drop)
                                  Assert.Equal(DragDropEffects.Copy, drop.Effect)
                                  Run(main, "SliceIO_Main_DragDrop", main, drop)
                              Next
                          End Sub)
        Assert.StartsWith("Information - How to set each module:", said.Single())
        Assert.Equal("NZ2FT-MT", TextOf(main, "LabelHeader"))
        ' Column 2 is skipped here, leaving article number, model, input current and output
        ' current.
        Assert.Equal("473223;NZ2FT-MT;112;0", RowText(Grid(main), 0, 0, 1, 3, 4))
        Assert.Equal("473225;NZ2FTS3-8DE;772;0", RowText(Grid(main), 1, 0, 1, 3, 4))
        Assert.Equal("Inputs Size (bytes) = 1", TextOf(main, "Input_Size_Network"))
        Assert.Equal("Parameters Size (bytes) = 11", TextOf(main, "Parameter_Size_Network"))
    End Sub

    <Fact>
    Sub ASliceGoesInTheStripAndTheTablesOnlyAfterAHead()
        Dim main = StartMainWindow()
        ' Add returns the messages raised while adding; a slice offered before any head is refused
        ' with the selection error and no grid row is created.
        Assert.Equal({"Selection Error: Please select Head Module before !"}, Add(main, "NZ2FTS4-4DE"))
        Assert.Equal(0, Grid(main).Rows.Count)

        Add(main, "NZ2FT-BT", "NZ2FTS4-4DE")
        Dim strip As PictureBox() = Member(main, "grille")
        Assert.Contains(strip(0), main.Controls.Cast(Of Control))
        ' The first slice picture starts exactly at the head's right edge, and its Tag holds the
        ' text that the module information box shows later.
        Assert.Equal(HeadRightEdge(main), strip(0).Location.X)
        Assert.StartsWith("Module Name : NZ2FTS4-4DE", CStr(strip(0).Tag))
        Assert.Equal("473224;NZ2FTS4-4DE;760;0;True", RowText(Grid(main), 1, 0, 1, 3, 4, 5))
        ' The slice row gives 760 mA, so the 845 zone total leaves 85 for the head row.
        Assert.Equal({"ZONE 1;845;0"}, ZoneText(main))
        Assert.Equal("Total Of Module(s) Mounted : 1", TextOf(main, "Total_Module_Mounted"))
        Assert.Equal("Length (mm) : 83 mm", TextOf(main, "Length_Txt"))
    End Sub

    <Fact>
    Sub PowerModulesOpenZonesAndAnOverloadedZoneIsReported()
        Dim main = StartMainWindow()
        ' Rows run BT, 4DE, PDI, 4-4TE, PDO, 2-8TE at indices 0 to 5; each power module opens a
        ' new zone, so the 4-4TE's 2760 falls in zone 2 and the 2-8TE's 4015 in zone 3, while the
        ' mounted count of 3 leaves out both power modules.
        Add(main, "NZ2FT-BT", "NZ2FTS4-4DE", "NZ2FTPDI", "NZ2FTS4-4TE", "NZ2FTPDO", "NZ2FTS2-8TE")
        Assert.Equal({"ZONE 1;845;0", "ZONE 2;10;2760", "ZONE 3;20;4015"}, ZoneText(main))
        Assert.Equal("Total Of Module(s) Mounted : 3", TextOf(main, "Total_Module_Mounted"))
        ' 5985 is 10000 minus 4015, the largest zone output.
        Assert.Equal("Output Consumption: No Error - 5985 mA remaining", TextOf(main, "Output_Consumption_message"))

        ' Setting a cell value is enough to refresh the messages: row 3 is the NZ2FTS4-4TE in zone
        ' 2, so 12000 mA puts zone 2 in error and the message names NZ2FTPDO; row 1's 10001 mA
        ' does the same for zone 1 inputs and NZ2FTPDI.
        Grid(main).Rows(3).Cells(4).Value = "12000"
        Assert.Equal("Output Consumption: Error Zone 2 - Please add a NZ2FTPDO module", TextOf(main, "Output_Consumption_message"))
        Assert.Equal(Color.Red, CType(Member(main, "Output_Consumption_message"), Control).ForeColor)
        Grid(main).Rows(1).Cells(3).Value = "10001"
        Assert.Equal("Input Consumption: Error Zone 1 - Please add a NZ2FTPDI module", TextOf(main, "Input_Consumption_message"))
    End Sub

    Shared Function Sizes(main As SliceIO_Main) As String
        ' The four network-size labels are joined in a fixed order; their captions change with the
        ' head, since the CC-Link heads report Rx/Ry bits and RWr/RWw words in these same labels.
        Return String.Join(" | ", {"Input_Size_Network", "Output_Size_Network", "Parameter_Size_Network", "Diagnostic_Size_Network"}.Select(Function(c) TextOf(main, c)))
    End Function

    <Fact>
    Sub EachHeadCountsTheNetworkDataItsOwnWay()
        Dim expected As New Dictionary(Of String, String) From {
            {"NZ2FT-PBV", "Inputs Size (bytes) = 25 | Outputs Size (bytes) = 17 | Parameters Size (bytes) = 40 | Diagnostic Size (bytes) = 12"},
            {"NZ2FT-MT", "Inputs Size (bytes) = 25 | Outputs Size (bytes) = 17 | Parameters Size (bytes) = 40 | Diagnostic Size (bytes) = 12"},
            {"NZ2FT-EIP", "Inputs Size (bytes) = 26 | Outputs Size (bytes) = 18 | Parameters Size (bytes) = 31 | Diagnostic Size (bytes) = 12"},
            {"NZ2FT-PN", "Inputs Size (bytes) = 28 | Outputs Size (bytes) = 20 | Parameters Size (bytes) = 40 | Diagnostic Size (bytes) = 12"},
            {"NZ2FT-GN", "Inputs Rx (bits) = 48 | Outputs Ry (bits) = 48 | Inputs RWr (words) = 16 | Outputs RWw (words) = 12"},
            {"NZ2FT-BT", "Inputs Rx (bits) = 48 | Outputs Ry (bits) = 48 | Inputs RWr (words) = 16 | Outputs RWw (words) = 12"}}
        ' Each head gets a new window and the same four slices, so any difference in the sizes
        ' comes from the head alone.
        For Each head In expected.Keys
            Dim main = StartMainWindow()
            Add(main, head, "NZ2FTS4-4DE", "NZ2FTS-60AD4", "NZ2FTS4-4TE", "NZ2FT-C24")
            Assert.Equal(expected(head), Sizes(main))
            ' Only the two CC-Link heads enable the GX Works3 export and set Memory_Size_Rx to 48,
            ' and only NZ2FT-BT shows the station-occupied text.
            Dim cclink = head = "NZ2FT-GN" OrElse head = "NZ2FT-BT"
            Assert.Equal(cclink, CType(Member(main, "ExportCCLinkToGXWork3ToolStripMenuItem"), ToolStripMenuItem).Enabled)
            Assert.Equal(If(cclink, 48, 0), main.Memory_Size_Rx)
            Assert.Equal(head = "NZ2FT-BT", CType(Member(main, "StationOccuped_TXT"), Control).Visible)
        Next
        ' After the loop, DefaultForm gives the last window started, the one built for NZ2FT-BT,
        ' the final key added.
        Dim bt = DefaultForm("SliceIO_Main")
        Assert.Equal("STA Occupied : 1 Occupied (Total Rx/Ry= 64)", TextOf(bt, "StationOccuped_TXT"))
        Assert.Equal("Expended Cycle : Quadruple (Total RWw/RWr= 16)", TextOf(bt, "Expended_Cycle_TXT"))

        Dim pn = StartMainWindow()
        Add(pn, "NZ2FT-PN", "NZ2FTS3-8D")
        Assert.Equal("Inputs Size (bytes) = 4", TextOf(pn, "Input_Size_Network"))
    End Sub

    <Fact>
    Sub ATotalPastTheHeadsLimitTurnsRed()
        Dim sixteen = Enumerable.Repeat("NZ2FT-C24", 16)
        Dim main = StartMainWindow()
        ' Sixteen NZ2FT-C24 slices behind the PROFIBUS head bring the inputs to 256 bytes; past
        ' the 244 limit, the label shows both numbers and turns red.
        Add(main, {"NZ2FT-PBV"}.Concat(sixteen).ToArray())
        Assert.Equal("Inputs Size (bytes) = 256>244 bytes", TextOf(main, "Input_Size_Network"))
        Assert.Equal(Color.Red, CType(Member(main, "Input_Size_Network"), Control).ForeColor)

        main = StartMainWindow()
        Add(main, {"NZ2FT-BT"}.Concat(sixteen).ToArray())
        ' Under NZ2FT-BT the same sixteen slices need 132 RWr words, more than 128, and the
        ' station-occupied text then reports Error.
        Assert.Equal("Inputs RWr (words) = 132>128 words", TextOf(main, "Parameter_Size_Network"))
        Assert.Equal(Color.Red, CType(Member(main, "Parameter_Size_Network"), Control).ForeColor)
        Assert.Equal("STA Occupied : Error", TextOf(main, "StationOccuped_TXT"))
    End Sub

    <Fact>
    Sub TypedCurrentsAndTheDefaultCheckBoxRecomputeTheZone()
        Dim main = StartMainWindow()
        Add(main, "NZ2FT-BT", "NZ2FTS4-4DE", "NZ2FTS2-8T")
        ' Select is lazy, so each key is only sent when Assert.Equal enumerates keys; Handled True
        ' means the key was rejected, so the digit and backspace pass while the letter, the minus
        ' sign and the decimal point are blocked.
        Dim keys = {"7"c, "a"c, "-"c, "."c, ChrW(8)}.Select(Function(key)
                                                             Dim press As New KeyPressEventArgs(key)
                                                             Run(main, "TextBox_keyPress", Grid(main), press)
                                                             Return press.Handled
                                                         End Function)
        Assert.Equal({False, True, True, True, False}, keys)

        Grid(main).Rows(1).Cells(3).Value = "500"
        ' 585 is the typed 500 plus the head row's 85, and 4015 is the NZ2FTS2-8T output.
        Assert.Equal({"ZONE 1;585;4015"}, ZoneText(main))
        ' A click in column 3 leaves the typed value alone; only the column 5 check box acts, and
        ' on row 2 it swaps between the minimum values 15 and 25 and the defaults.
        Run(main, "ModuleInfo_CellContentClick", Grid(main), New DataGridViewCellEventArgs(3, 1))
        Assert.Equal("500;0;True", RowText(Grid(main), 1, 3, 4, 5))

        Run(main, "ModuleInfo_CellContentClick", Grid(main), New DataGridViewCellEventArgs(5, 2))
        Assert.Equal("15;25;False", RowText(Grid(main), 2, 3, 4, 5))
        Run(main, "ModuleInfo_CellContentClick", Grid(main), New DataGridViewCellEventArgs(5, 2))
        Assert.Equal("0;4015;True", RowText(Grid(main), 2, 3, 4, 5))
        ' The zone totals are back to 585 and 4015 because the second toggle restored the slice's
        ' default output.
        Assert.Equal({"ZONE 1;585;4015"}, ZoneText(main))
    End Sub

    <Fact>
    Sub FillButtonsAskFirstThenFillEverySlice()
        Dim main = StartMainWindow()
        Add(main, "NZ2FT-BT", "NZ2FTS4-4DE", "NZ2FTS4-4TE")
        ' Answering No leaves every value and the zone totals as they were.
        Answer(Sub() Click(main, "Minimum_Value_Click"), DialogResult.No)
        Assert.Equal({"ZONE 1;845;2760"}, ZoneText(main))
        Dim said = Answer(Sub() Click(main, "Minimum_Value_Click"), DialogResult.Yes)
        Assert.StartsWith("Question - Fill using default values: Are you sure you want to fill all data", said.Single())
        ' Yes writes the minimum currents and clears every default box, so zone 1 reads 30 plus 15
        ' plus the head's 85, which is 130.
        Assert.Equal("30;0;False", RowText(Grid(main), 1, 3, 4, 5))
        Assert.Equal("15;20;False", RowText(Grid(main), 2, 3, 4, 5))
        Assert.Equal({"ZONE 1;130;20"}, ZoneText(main))
        Answer(Sub() Click(main, "Default_Value_Click"), DialogResult.Yes)
        Assert.Equal({"ZONE 1;845;2760"}, ZoneText(main))
    End Sub

    <Fact>
    Sub AClickedSliceCanBeRemovedOrDescribed()
        Dim main = StartMainWindow()
        Add(main, "NZ2FT-BT", "NZ2FTS4-4DE", "NZ2FTS-60AD4", "NZ2FTS4-4TE")
        Dim strip As PictureBox() = Member(main, "grille")
        Dim buttons = {"Remove_module_BP", "Module_Info_BP", "Cancel_BP"}.Select(Function(b) CType(Member(main, b), Button)).ToArray()

        ' strip(1) is the NZ2FTS-60AD4 picture; clicking it shows all three buttons 100 pixels
        ' below it, and Cancel hides them again.
        Run(main, "Grille_MouseClick", strip(1), New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Assert.All(buttons, Sub(b) Assert.True(b.Visible))
        Assert.Equal(strip(1).Location.Y + 100, buttons(0).Location.Y)
        Click(main, "Cancel_BP_Click")
        Assert.All(buttons, Sub(b) Assert.False(b.Visible))

        Run(main, "Grille_MouseClick", strip(1), New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Dim said = Answer(Sub() Click(main, "Module_Info_BP_Click"))
        Assert.StartsWith("Module Information: Module Name : NZ2FTS-60AD4", said.Single())

        Run(main, "Grille_MouseClick", strip(1), New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        ' The last picture is kept first because removal moves each later Tag down one slot and
        ' takes the final PictureBox off the form.
        Dim last = strip(2)
        Click(main, "Remove_module_BP_Click")
        Assert.Equal({"NZ2FT-BT", "NZ2FTS4-4DE", "NZ2FTS4-4TE"}, Grid(main).Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)))
        Assert.StartsWith("Module Name : NZ2FTS4-4TE", CStr(strip(1).Tag))
        Assert.DoesNotContain(last, main.Controls.Cast(Of Control))
        ' With two slices left, the next insert position sits 40 pixels past the head's right
        ' edge.
        Assert.Equal(HeadRightEdge(main) + 40, Member(main, "Emplacement_Module_X"))
        Assert.Equal({"ZONE 1;845;2760"}, ZoneText(main))
        Assert.False(buttons(0).Visible)
    End Sub

    <Fact>
    Sub CsvExportListsPositionsTotalsStationsAndParts()
        Dim main = StartMainWindow()
        ' NZ2FTS4-4DE is added twice so that the parts list has to merge it into one line with
        ' quantity 2; lines(4) is position 3 because the header and the head take the first two
        ' lines.
        Add(main, "NZ2FT-BT", "NZ2FTS4-4DE", "NZ2FTS4-4DE", "NZ2FTS-60AD4")
        Dim path = NewFile("station.csv")
        Dim said = Answer(Sub() Click(main, "ExportToCSVToolStripMenuItem_Click"), path)
        Assert.EndsWith(": File saved !", said.Last())
        Dim lines = IO.File.ReadAllLines(path)
        Assert.Equal({"POSITION;DESIGNATION;DESCRIPTION", "0;NZ2FT-BT;FieldBus CC-Link Head Module"}, lines.Take(2))
        Assert.StartsWith("3;NZ2FTS-60AD4;", lines(4))
        Assert.Contains(";;;Total of modules: 3", lines)
        Assert.Contains(";;;Total Lenght (including End bracket and End plate): 106 mm", lines)
        Assert.Contains(";;;" & TextOf(main, "StationOccuped_TXT"), lines)
        Assert.Contains(";;;" & TextOf(main, "Expended_Cycle_TXT"), lines)
        Dim parts = lines.SkipWhile(Function(l) l <> "ARTICLE NUMBER;DESIGNATION;QUANTITY").Skip(1).TakeWhile(Function(l) l <> "").ToArray()
        Assert.Equal({"584038;NZ2FT-BT;1", "473224;NZ2FTS4-4DE;2", "473230;NZ2FTS-60AD4;1"}, parts)
    End Sub

    <Fact>
    Sub ExitAndClosingAskFirst()
        Dim main = StartMainWindow()
        ' Exit asks before closing, and closing the form asks the same question, so the window
        ' stays visible after No and is hidden only after Yes.
        Dim said = Answer(Sub() Click(main, "ExitToolStripMenuItem_Click"), DialogResult.No)
        Assert.Equal({"Close The Application: Do you want to close the application ?"}, said)
        Answer(Sub() main.Close(), DialogResult.No)
        Assert.True(main.Visible)
        Answer(Sub() main.Close(), DialogResult.Yes)
        Assert.False(main.Visible)
    End Sub
End Class
