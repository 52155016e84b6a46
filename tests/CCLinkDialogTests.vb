Imports Xunit

''' <summary>
''' Tests the export dialog that opens from the main window's menu. Each test starts a fresh main
''' window and builds a station by double-clicking catalogue modules. It then types into the
''' dialog's fields and invokes its handlers by name through Harness. Answer replies to every modal
''' box, so a test can read what each box said and choose its reply. Exports go to a fresh temp path
''' from NewFile, and the file text is searched for expected fragments rather than compared whole.
''' </summary>
Public Class CCLinkDialogTests

    ''' <summary>The dialog's default instance, shown beside the main window.</summary>
    Shared Function OpenDialog() As Form
        ' Reads the My.Forms instance, the same object the program's own code reaches, so the
        ' labels it fills are the ones the test reads; StartMainWindow sets this instance to
        ' Nothing first.
        Dim dialog = DefaultForm("RefreshDataExport")
        dialog.Show()
        Return dialog
    End Function

    Shared Sub Type(dialog As Form, box As String, text As String)
        ' Setting Text raises the control's TextChanged event, so handlers attached to it run as
        ' if a user had typed, which the end-label asserts rely on.
        CType(Member(dialog, box), Control).Text = text
    End Sub

    Shared Function EndLabels(dialog As Form) As String
        ' Joins the four end labels in Rx, Ry, RWr, RWw order with one space; each label keeps its
        ' own leading "-  ", so the expected strings repeat that pattern four times.
        Return String.Join(" ", {"RxHexaLabel", "RyHexaLabel", "RWrHexaLabel", "RWwHexaLabel"}.Select(Function(l) TextOf(dialog, l)))
    End Function

    Shared Function Export(dialog As Form, path As String) As List(Of String)
        ' The string answer is typed into the save dialog and confirmed; later boxes get OK, and
        ' the list holds every box's caption and text, the save dialog's included.
        Return Answer(Sub() Click(dialog, "BP_Export_Click"), path)
    End Function

    <Fact>
    Sub TheMenuOpensTheDialogWithTheEndAddressesOfTheStationsSizes()
        Dim main = StartMainWindow()
        Add(main, "NZ2FT-GN", "NZ2FTS4-4DE", "NZ2FTS-60AD4", "NZ2FTS4-4TE", "NZ2FT-C24")
        Dim labels = ""
        ' The function answer reads the labels while the dialog is still open, then cancels it;
        ' Single checks that no other box appeared.
        Dim said = Answer(Sub() Click(main, "ExportCCLinkToGXWork3ToolStripMenuItem_Click"),
                          Function(dialog)
                              labels = EndLabels(dialog)
                              Return DialogResult.Cancel
                          End Function)
        Assert.StartsWith("Export Configuration to GX Works 3 Refresh Data (XML Format):", said.Single())
        Assert.Equal("-  0002F -  0002F -  0000F -  0000B", labels)
    End Sub

    <Fact>
    Sub ALinkStartMovesItsEndLabelWhileAllStartsAreHex()
        Dim main = StartMainWindow()
        Add(main, "NZ2FT-GN", "NZ2FTS4-4DE", "NZ2FTS-60AD4", "NZ2FTS4-4TE", "NZ2FT-C24")
        Dim dialog = OpenDialog()
        ' Only the Rx end label moves, by the typed start: 0002F + 100 = 0012F.
        Type(dialog, "RX_StartAdress", "0100")
        Assert.Equal("-  0012F -  0002F -  0000F -  0000B", EndLabels(dialog))
        Type(dialog, "RY_StartAdress", "")
        Type(dialog, "RY_StartAdress", "zz")
        ' The RWw start is valid hex, yet its label stays at 0000B while RY holds zz, so no label
        ' is recalculated until every start is hex.
        Type(dialog, "RWw_StartAdress", "1000")
        Assert.Equal("-  0012F -  0002F -  0000F -  0000B", EndLabels(dialog))
        ' Both pending changes show at once: Ry 0002F + 40 = 0006F, and RWw 0000B + 1000 = 0100B.
        Type(dialog, "RY_StartAdress", "0040")
        Assert.Equal("-  0012F -  0006F -  0000F -  0100B", EndLabels(dialog))
    End Sub

    <Fact>
    Sub CopyPutsTheFourAreasOnTheClipboard()
        Dim main = StartMainWindow()
        Add(main, "NZ2FT-GN", "NZ2FTS4-4DE", "NZ2FTS4-4DE")
        Dim dialog = OpenDialog()
        Type(dialog, "RX_StartAdress", "0020")
        Type(dialog, "RxStartAddress", "100")
        Click(dialog, "BP_CopyPast_Click")
        ' Exactly four pieces means the copied text has no trailing CR LF, since a trailing one
        ' would add an empty fifth piece.
        Dim lines = Clipboard.GetText().Split({vbCrLf}, StringSplitOptions.None)
        Assert.Equal(4, lines.Length)
        ' The two typed starts fill the third and ninth fields, and each end adds 3F to its start:
        ' 0020 + 3F = 005F and 100 + 3F = 13F.
        Assert.Equal("RX" & vbTab & "63" & vbTab & "0020" & vbTab & "0005F" & vbTab & vbTab & "Specify Device" & vbTab & "X" & vbTab & "63" & vbTab & "100" & vbTab & "13F", lines(0))
        ' Take(9) compares only the first nine fields, so the end of the line is left unchecked.
        Assert.Equal({"RY", "0", "0000", "00000", "", "Specify Device", "Y", "0", "0"}, lines(1).Split(vbTab).Take(9))
        Assert.Equal({"RWr", "0", "0000", "00000", "", "Specify Device", "W", "0", "0"}, lines(2).Split(vbTab).Take(9))
        Assert.StartsWith("RWw" & vbTab, lines(3))

        ' The last device address of the 64 Rx points for each kind of device, then in FX5 octal.
        For Each area In {"B 100 13F", "W 10 13.F", "D 100 103.F", "M 100 163", "X 100 177"}
            Dim typed = area.Split(" "c)
            Type(dialog, "RxDeviceType", typed(0))
            Type(dialog, "RxStartAddress", typed(1))
            ' X is the only entry with FX5Calculation on, and its end is octal, 100 + 77 = 177; M
            ' gives 100 + 63 = 163 and B gives 100 + 3F = 13F.
            CType(Member(dialog, "FX5Calculation"), CheckBox).Checked = typed(0) = "X"
            Click(dialog, "BP_CopyPast_Click")
            Assert.EndsWith(String.Join(vbTab, "", typed(0), "63", typed(1), typed(2)), Clipboard.GetText().Split({vbCrLf}, StringSplitOptions.None)(0))
        Next
    End Sub

    <Fact>
    Sub TheFieldHandlersKeepTheFieldsUsable()
        Dim main = StartMainWindow()
        Add(main, "NZ2FT-BT", "NZ2FTS4-4DE")
        Dim dialog = OpenDialog()
        Type(dialog, "RxDeviceType", "Q")
        Type(dialog, "RyDeviceType", "X")
        Type(dialog, "RWrDeviceType", "Y")
        Type(dialog, "RWwDeviceType", "ZR")
        ' Q on Rx and Y on RWr are replaced, by X and W, while X on Ry and ZR on RWw are kept as
        ' typed.
        Assert.Equal("X Y W ZR", String.Join(" ", {"RxDeviceType", "RyDeviceType", "RWrDeviceType", "RWwDeviceType"}.Select(Function(c) TextOf(dialog, c))))
        Dim export As Button = Member(dialog, "BP_Export")
        ' An empty label name disables export, and typing a name enables it again.
        Type(dialog, "Global_Label_Name", "")
        Assert.False(export.Enabled)
        Type(dialog, "Global_Label_Name", "Station2")
        Assert.True(export.Enabled)
        Click(dialog, "BP_Exit_Click")
        Assert.False(dialog.Visible)
    End Sub

    <Fact>
    Sub AnNZ2FTBTStationExportsItsLabelsAndMembers()
        Dim main = StartMainWindow()
        Add(main, "NZ2FT-BT", "NZ2FTS4-4DE", "NZ2FTS4-4TE", "NZ2FTS-60AD4", "NZ2FTS-60DA4")
        Dim dialog = OpenDialog()
        Type(dialog, "SDT_Name", "Line_A")
        Type(dialog, "RxStartAddress", "100")
        Type(dialog, "RyStartAddress", "200")
        Dim path = NewFile("bt.xml")
        ' The last box seen is the success message that follows the save dialog.
        Dim said = Export(dialog, path)
        Assert.Contains("XML File saved !", said.Last())
        Assert.False(dialog.Visible)
        Dim xml = IO.File.ReadAllText(path)
        Assert.Contains("<dataType name=""Line_A"">", xml)
        ' Variables take the module name with hyphens as underscores and a position counted from 1
        ' after the head. Member addresses follow the typed starts: DI0 at X110 and System_Area at
        ' X120 from X100, and DO3 at Y213 from Y200.
        For Each expected In {"<globalVars name=""Global_NZ2FT"">", "<variable name=""Station1"">","<variable name=""NZ2FTS4_4DE_Pos1_Data"">", "<variable name=""NZ2FTS4_4TE_Pos2_Data"">", "<variable name=""NZ2FTS_60AD4_Pos3_Data"">",
                          "<variable name=""NZ2FTS_60DA4_Pos4_Data"">", "<derived name=""Status_Word2_RWr_CCLINK"" />",
                          "<member name=""Diagnostic_Alarm_Event_Notify"" address=""X100"" />", "<member name=""DI0"" address=""X110"" />",
                          "<member name=""System_Area"" address=""X120"" />", "<member name=""DO3"" address=""Y213"" />",
                          "<member name=""Summarized_Module_Diagnosis"" address=""W3.0"" />", "<member name=""AI0"" address=""W4"" />",
                          "<member name=""AO3"" address=""W7"" />"}
            Assert.Contains(expected, xml)
        Next
        ' This member appears in the NZ2FT-GN export below but not for this station.
        Assert.DoesNotContain("Communication_Speed_Setting_Status", xml)

        dialog = OpenDialog()
        Type(dialog, "RyDeviceType", "W")
        path = NewFile("bt.xml")
        Export(dialog, path)
        ' With Ry set to the W device type, DO3 is written in word.bit form, W1.3, instead of
        ' Y213.
        Assert.Contains("<member name=""DO3"" address=""W1.3"" />", IO.File.ReadAllText(path))
    End Sub

    <Fact>
    Sub AnNZ2FTGNStationExportsItsLabelsAndMembers()
        Dim main = StartMainWindow()
        Add(main, "NZ2FT-GN", "NZ2FTS4-4DE", "NZ2FT-C24", "NZ2FTS-60DA4", "NZ2FTS4-4D", "NZ2FTS-60AD4", "NZ2FTS-60AD4", "NZ2FTS4-4TE")
        Dim dialog = OpenDialog()
        Type(dialog, "RxDeviceType", "M")
        Type(dialog, "RxStartAddress", "100")
        Type(dialog, "RyDeviceType", "B")
        Type(dialog, "RyStartAddress", "300")
        Type(dialog, "RWrDeviceType", "D")
        Type(dialog, "RWrStartAddress", "200")
        Type(dialog, "VariableLineNumber_Text", "3")
        Dim path = NewFile("gn.xml")
        Export(dialog, path)
        Dim xml = IO.File.ReadAllText(path)
        ' The C24 module gets separate DataRead and DataWrite variables. DI0 sits 16 points after
        ' its start, written in decimal as M116 here, where the X100 start in the BT test gave
        ' X110.
        For Each expected In {"<variable name=""NZ2FT_C24_Pos2_DataRead"">", "<variable name=""NZ2FT_C24_Pos2_DataWrite"">",
                          "<member name=""Diagnostic_Alarm_Event_Notify"" address=""M100"" />", "<member name=""DI0"" address=""M116"" />",
                          "<member name=""Communication_Speed_Setting_Status"" address=""D203.4"" />",
                          "<member name=""Received_Data"" address=""D205"" />", "<member name=""Transmission_Data"" address=""W5"" />",
                          "<member name=""AO0"" address=""WC"" />", "<member name=""System_Area"" address=""B300"" />", "<variableLineNumber number=""3"" />"}
            Assert.Contains(expected, xml)
        Next
        ' The line number must appear as the variableLineNumber element checked above and not as a
        ' variable name.
        Assert.DoesNotContain("name="" http://www.mitsubishielectric.com/xml/variableLineNumber""", xml)
        ' Each data type is declared once, even though two 60AD4 modules are mounted and 4D and
        ' 4DE share one declaration.
        For Each declared In {"NZ2FTS4_4D(E)_Process_Data", "NZ2FTS_60AD4_Process_Data"}
            Assert.Single(System.Text.RegularExpressions.Regex.Matches(xml, "<dataType name=""" & System.Text.RegularExpressions.Regex.Escape(declared) & """>"))
        Next
    End Sub

    <Fact>
    Sub BadFieldsStopTheExportAndAreMarked()
        Dim main = StartMainWindow()
        Add(main, "NZ2FT-BT", "NZ2FTS4-4DE")
        Dim dialog = OpenDialog()
        Dim path = NewFile("bad.xml")
        Type(dialog, "SDT_Name", "Line A")
        Assert.Equal({"SDT Name Error: SDT Name can't use space character !"}, Export(dialog, path))
        ' The failing field is marked yellow.
        Assert.Equal(Color.Yellow, CType(Member(dialog, "SDT_Name"), Control).BackColor)

        Type(dialog, "SDT_Name", "Line_A")
        Type(dialog, "VariableLineNumber_Text", "x1")
        Assert.Equal({"Label Line Number Type Error: Label Line Number must be Decimal"}, Export(dialog, path))
        Dim lineNumber As Control = Member(dialog, "VariableLineNumber_Text")
        Assert.Equal(Color.Yellow, lineNumber.BackColor)
        Type(dialog, "VariableLineNumber_Text", "2")
        ' A valid value turns the mark back to white without another export.
        Assert.Equal(Color.White, lineNumber.BackColor)

        Type(dialog, "RxStartAddress", "G1")
        Assert.Equal({"Device Type Error: Rx Area must be Hexadecimal"}, Export(dialog, path))
        ' None of the three failed exports created the file.
        Assert.False(IO.File.Exists(path))
    End Sub

    <Fact>
    Sub AFileThatCannotBeWrittenIsReportedWithItsCause()
        ' A 300-character file name makes the write itself fail, which is reported after the
        ' "Export Error: " prefix.
        Dim path = NewFile(New String("a"c, 300) & ".xml")
        For Each head In {"NZ2FT-GN", "NZ2FT-BT"}
            Dim main = StartMainWindow()
            Add(main, head, "NZ2FTS4-4DE")
            Dim dialog = OpenDialog()
            Assert.StartsWith("Export Error: ", Export(dialog, path).Last())
            ' A write failure does not mark the line-number field as a field error.
            Assert.NotEqual(Color.Yellow, CType(Member(dialog, "VariableLineNumber_Text"), Control).BackColor)
        Next
    End Sub

    <Fact>
    Sub ASpaceInTheGlobalLabelNameOfAnNZ2FTGNStationIsReportedAsSuch()
        Dim main = StartMainWindow()
        Add(main, "NZ2FT-GN", "NZ2FTS4-4DE")
        Dim dialog = OpenDialog()
        Type(dialog, "Global_Label_Name", "Station 1")
        Dim path = NewFile("gn.xml")
        Assert.Equal({"Global Label Name Error: Global Label Name can't use space character !"}, Export(dialog, path))
        ' The name check stops the export before any file is written.
        Assert.False(IO.File.Exists(path))
    End Sub
End Class
