Imports Xunit

''' <summary>
''' Tests saving, opening and clearing a station through the main window's file menu, plus the About
''' and Manual boxes. Each test starts a fresh main window, adds modules by double-clicking the
''' catalogue and answers every modal box through Answer. Most asserts check the captions and texts
''' that Answer returns.
''' </summary>
Public Class ConfigurationFileTests

    Shared Function Rows(main As SliceIO_Main) As String()
        Dim grid = Harness.Grid(main)
        ' Joins columns 0, 1, 3 and 4 of each row with semicolons; the saved file holds columns 1,
        ' 3 and 4.
        Return Enumerable.Range(0, grid.Rows.Count).Select(Function(r) RowText(grid, r, 0, 1, 3, 4)).ToArray()
    End Function

    <Fact>
    Sub ASavedStationOpensBackTheSame()
        Dim main = StartMainWindow()
        Add(main, "NZ2FT-BT", "NZ2FTS4-4DE", "NZ2FTPDI", "NZ2FTS-60AD4", "NZ2FTS4-4TE")
        ' Hand-edited currents, so the round trip must carry typed values back.
        Grid(main).Rows(1).Cells(3).Value = "500"
        Grid(main).Rows(4).Cells(4).Value = "1234"
        Dim saved = Rows(main)
        Dim zones = ZoneText(main)
        Dim path = NewFile("station.SIO")

        Dim said = Answer(Sub() Click(main, "SaveConfigurationToolStripMenuItem_Click"), path)
        Assert.EndsWith(": File saved !", said.Last())
        ' Each line is name;input;output, the two current columns that Creation_Zone sums.
        Assert.Equal({"NZ2FT-BT;85;0", "NZ2FTS4-4DE;500;0", "NZ2FTPDI;10;0", "NZ2FTS-60AD4;775;0", "NZ2FTS4-4TE;0;1234"}, IO.File.ReadAllLines(path))

        ' The extra module makes the grid differ before opening, so the compare below shows the
        ' file replaced it.
        Add(main, "NZ2FTS1-16T")
        said = Answer(Sub() Click(main, "OpenConfigurationToolStripMenuItem_Click"), DialogResult.Yes, path)
        ' Four modules are reported for five file lines. The mounted total is 3 because the count
        ' starts at -1 and skips NZ2FTPDI: 5 - 1 - 1 = 3.
        Assert.Equal("SLice I/O Open existing configuration:  INFORMATION : " & vbCrLf & vbCrLf & "4 modules have been added on the configuration", said.Last())
        Assert.Equal(saved, Rows(main))
        Assert.Equal(zones, ZoneText(main))
        Assert.Equal("Total Of Module(s) Mounted : 3", TextOf(main, "Total_Module_Mounted"))
        Dim strip As PictureBox() = Member(main, "grille")
        Assert.StartsWith("Module Name : NZ2FTS4-4TE", CStr(strip(3).Tag))
        ' The rebuilt strip of slice pictures starts again at the head's right edge.
        Assert.Equal(HeadRightEdge(main), strip(0).Location.X)
        Assert.Equal(4, main.Controls.OfType(Of PictureBox).Count(Function(p) strip.Contains(p)))
        Assert.DoesNotContain("downloadFile", Application.OpenForms.Cast(Of Form).Select(Function(f) f.Name))
    End Sub

    <Fact>
    Sub OpeningIsCancelledByNo()
        Dim main = StartMainWindow()
        Add(main, "NZ2FT-BT", "NZ2FTS4-4DE")
        ' No leaves both rows in place.
        Answer(Sub() Click(main, "OpenConfigurationToolStripMenuItem_Click"), DialogResult.No)
        Assert.Equal(2, Grid(main).Rows.Count)
    End Sub

    <Fact>
    Sub AnUnknownModuleNameTakesTheErrorPath()
        Dim path = NewFile("unknown.SIO")
        IO.File.WriteAllLines(path, {"NZ2FT-BT;85;0", "NZ2FTS9-9XX;15;0"})
        Dim main = StartMainWindow()
        Dim said = Answer(Sub() Click(main, "OpenConfigurationToolStripMenuItem_Click"), DialogResult.Yes, path)
        ' Both the module-not-found box and a general open error box appear, the general one last.
        Assert.Contains("Error: Erreur during File opening ! - Module not found", said)
        Assert.Equal("Error: Erreur during File opening !", said.Last())
        Assert.DoesNotContain("downloadFile", Application.OpenForms.Cast(Of Form).Select(Function(f) f.Name))
    End Sub

    <Fact>
    Sub NewClearsTheStationAfterTheQuestion()
        Dim main = StartMainWindow()
        Add(main, "NZ2FT-BT", "NZ2FTS4-4DE", "NZ2FTS4-4TE")
        Answer(Sub() Click(main, "NewConfigurationToolStripMenuItem_Click"), DialogResult.No)
        Assert.Equal(3, Grid(main).Rows.Count)

        Dim strip As PictureBox() = Member(main, "grille")
        Dim slices = {strip(0), strip(1)}
        Answer(Sub() Click(main, "NewConfigurationToolStripMenuItem_Click"), DialogResult.Yes)
        Assert.Equal(0, Grid(main).Rows.Count)
        Assert.Null(CType(Member(main, "PictureBoxHeader"), PictureBox).Image)
        ' The slice pictures are taken off the form, and the head picture, head label and length
        ' are cleared.
        Assert.All(slices, Sub(p) Assert.DoesNotContain(p, main.Controls.Cast(Of Control)))
        Assert.Equal("", TextOf(main, "LabelHeader"))
        Assert.Equal("Length (mm) : 0 mm", TextOf(main, "Length_Txt"))

        Add(main, "NZ2FT-PN", "NZ2FTS3-8D")
        ' Modules added after clearing are placed from the head's edge again.
        Assert.Equal(HeadRightEdge(main), strip(0).Location.X)
        Assert.Equal(2, Grid(main).Rows.Count)
    End Sub

    <Fact>
    Sub AboutShowsTheProgramsTitleAndVersion()
        Dim main = StartMainWindow()
        Dim said = Answer(Sub() Click(main, "AboutToolStripMenuItem_Click"))
        Assert.Equal("About Slice I/O Configurator: Slice I/O Configurator | Version 1.0.0.0 | Copyright © 2026 | &OK", said.Single())
    End Sub

    <Fact>
    Sub ManualWithoutItsFileWarns()
        Dim main = StartMainWindow()
        Dim said = Answer(Sub() Click(main, "ManualToolStripMenuItem_Click"))
        Assert.StartsWith("File Is Missing: File named <NZ2FT_Slice.pdf> is not found !!", said.Single())
    End Sub
End Class
