Imports Xunit

Public Class PdfExportTests

    Shared Function Lines(page As String) As String()
        ' Splitting on CR LF or LF and dropping empty entries keeps blank lines in the extracted
        ' page text from shifting the indexes and skips the tests rely on.
        Return page.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    <Fact>
    Sub TheStationExportsToATwoPagePdf()
        Dim main = StartMainWindow()
        Add(main, "NZ2FT-BT", "NZ2FTS4-4DE", "NZ2FTS4-4DE", "NZ2FTS-60AD4")
        Dim path = NewFile("station.pdf")
        Answer(Sub() Click(main, "ExportToPDFToolStripMenuItem_Click"), path)
        ' Page one holds the layout and totals and page two the parts list; table cells come out
        ' one per line, so each position row spans its number, model and description lines.
        Dim pages = PdfPages(path)
        Assert.Equal(2, pages.Length)
        Dim first = Lines(pages(0))
        Assert.Equal({"Slice IO Configuration", "Your Configuration :", "106 mm"}, first.Take(3))
        Assert.Equal({"0", "NZ2FT-BT", "FieldBus CC-Link Head Module", "1", "NZ2FTS4-4DE"}, first.SkipWhile(Function(l) Not l.StartsWith("POSITION")).Skip(1).Take(5))
        Assert.Contains("NZ2FTS-60AD4", first)
        Assert.Contains("Total of modules (Head module is not included) : 3", first)
        Assert.Contains("Total Lenght (including End bracket and End plate) : 106 mm", first)
        Assert.Contains(TextOf(main, "StationOccuped_TXT"), first)
        ' Each part takes three lines, article number, model and quantity, and the duplicated
        ' NZ2FTS4-4DE appears once with 2.
        Dim parts = Lines(pages(1)).SkipWhile(Function(l) Not l.StartsWith("ARTICLE NUMBER")).Skip(1).ToArray()
        Assert.Equal({"584038", "NZ2FT-BT", "1", "473224", "NZ2FTS4-4DE", "2", "473230", "NZ2FTS-60AD4", "1"}, parts)
    End Sub

    <Fact>
    Sub TheDeviceListGivesTheAddressesOfTheXmlExport()
        Dim main = StartMainWindow()
        ' NZ2FT-GN sits at position 0 and the six slices at 1 to 6, so NZ2FT-C24 is Pos(4).
        Add(main, "NZ2FT-GN", "NZ2FTS-60TD4", "NZ2FTS-D62P2", "NZ2FTS-D66D1", "NZ2FT-C24", "NZ2FTS-60DA4", "NZ2FTS-60TD4")
        Dim dialog = CCLinkDialogTests.OpenDialog()
        CType(Member(dialog, "ExportDeviceList_PDF"), CheckBox).Checked = True
        CCLinkDialogTests.Type(dialog, "RWrDeviceType", "D")
        CCLinkDialogTests.Type(dialog, "RWrStartAddress", "200")
        CCLinkDialogTests.Type(dialog, "RWwStartAddress", "100")
        Dim xml = NewFile("station.xml")
        Dim pdf = NewFile("devices.pdf")
        ' The answers are supplied in order: the XML path, OK, and then the PDF path.
        Dim said = Answer(Sub() Click(dialog, "BP_Export_Click"), xml, DialogResult.OK, pdf)
        Assert.Contains("SliceIO: List Of Devices File (PDF) Saved !", said)

        Dim listed = PdfPages(pdf).SelectMany(AddressOf Lines).ToList()
        ' The pattern captures each member's name and address from the XML, and all 108 pairs must
        ' appear verbatim as lines of the PDF device list.
        Dim members = System.Text.RegularExpressions.Regex.Matches(IO.File.ReadAllText(xml), "<member name\s*=\s*""(\w+)"" address=""([\w.]+)""").
            Cast(Of System.Text.RegularExpressions.Match).Select(Function(m) m.Groups(1).Value & " address=" & m.Groups(2).Value).ToList()
        Assert.Equal(108, members.Count)
        Assert.All(members, Sub(entry) Assert.Contains(entry, listed))
        ' With RWr set to device D starting at 200, the C24's first member sits at D220.0, 20
        ' words past that start.
        Assert.Equal({"NZ2FT-C24 - Pos(4) :", "Status_Diag_DataInReceiveBuffer address=D220.0"}, listed.SkipWhile(Function(l) l <> "NZ2FT-C24 - Pos(4) :").Take(2))
        Assert.Contains("Received_Data address=D221", listed)
        Assert.Contains("TC0_CH0 address=D228", listed)
        Assert.Contains("Transmission_Data address=W10D", listed)
        Assert.Contains("AO0 address=W114", listed)
    End Sub
End Class
