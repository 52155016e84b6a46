' Builds a device-list PDF with PdfSharp and saves it to a given path. The document has a header,
' then four sections: Rx, Ry, RWr and RWw. Each section has head-station blocks and one block for
' each module position whose name matches one of that section's cases. Each block's text comes
' from a helper function that returns semicolon-terminated lines, and the method splits that text
' and draws one line every 10 points. One running vertical position (Count) is shared by every
' section, along with the current page and its graphics object, so each section continues where
' the previous one stopped and a new A4 page starts when the position passes 750. Option Compare
' Text makes the module-name Select Case matching and the separator comparisons case-insensitive.
Option Compare Text

Imports System.IO

Partial Class RefreshDataExport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fichier is both the path the document is saved to and the file handed to the shell
    ''' afterwards. At call time, every section reads the Text of this form's device-type and
    ''' start-address controls and the module list held by SliceIO_Main.
    ''' </summary>
    Private Sub PDF(Fichier As String) 'Sub Lancée avec PDF Export !!!
        ' Any runtime error from here up to the save jumps to Err_Export and skips every remaining
        ' step. That includes drawing, the address lookups and saving.
        On Error GoTo Err_Export

        ' These properties are set before any page is added and become the document properties
        ' stored in the saved PDF.
        Dim doc = New PdfSharp.Pdf.PdfDocument()
        doc.Info.Title = "Slice IO Configuration"
        doc.Info.Author = "Melvirix Electric Europe BV"
        doc.Info.Subject = "Performed with Slice IO Configurator Software"

        ' ******************* STEP 1 : HEADER ********************************
        Dim page As PdfSharp.Pdf.PdfPage = doc.AddPage
        ' gfx1 always draws on the most recent page. Each page break below assigns a new page and
        ' a new XGraphics to it, so everything drawn afterwards lands on the new page and nothing
        ' goes back to earlier pages.
        Dim gfx1 As PdfSharp.Drawing.XGraphics = PdfSharp.Drawing.XGraphics.FromPdfPage(page)

        Dim stream As New MemoryStream
        ' The bitmap resource is encoded as PNG into an in-memory stream, so that
        ' XImage.FromStream can load it as a PDF image.
        My.Resources.LOGO_SolreRex.Save(stream, Drawing.Imaging.ImageFormat.Png)
        Dim logo As PdfSharp.Drawing.XImage = PdfSharp.Drawing.XImage.FromStream(stream)

        ' The logo box sits at (15, 10) and is sized at one sixteenth of the bitmap's pixel width
        ' and height, read as points. For example, a 1600 x 480 pixel bitmap is drawn 100 x 30
        ' points.
        gfx1.DrawImage(logo, New PdfSharp.Drawing.XRect(15, 10, My.Resources.LOGO_SolreRex.Width / (16), My.Resources.LOGO_SolreRex.Height / (16)))
        ' fontTitle_1 serves first as the 20-point title font and is then replaced by the body
        ' font. fontTitle_2 is the 8-point bold underlined font used for every block heading.
        ' fontTitle_4 is used only for the "Device List" label.
        Dim fontTitle_1 As PdfSharp.Drawing.XFont = New PdfSharp.Drawing.XFont("Verdana", 20, PdfSharp.Drawing.XFontStyle.BoldItalic)
        Dim fontTitle_2 As PdfSharp.Drawing.XFont = New PdfSharp.Drawing.XFont("Verdana", 8, PdfSharp.Drawing.XFontStyle.Bold Or PdfSharp.Drawing.XFontStyle.Underline)
        Dim fontTitle_4 As PdfSharp.Drawing.XFont = New PdfSharp.Drawing.XFont("Verdana", 12, PdfSharp.Drawing.XFontStyle.Bold Or PdfSharp.Drawing.XFontStyle.Underline)

        ' The rectangle spans the full page width starting at y = 10, so TopCenter centres the
        ' title horizontally at the top of the page.
        gfx1.DrawString("Slice IO Configuration", fontTitle_1, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(0, 10, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopCenter)

        ' From here on fontTitle_1 is the 8-point regular body font, and every line split out of
        ' helper text is drawn with it.
        fontTitle_1 = New PdfSharp.Drawing.XFont("Verdana", 8, PdfSharp.Drawing.XFontStyle.Regular)
        gfx1.DrawString("Device List :", fontTitle_4, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(10, 70, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)

        ' Count is the y position, in points, of the next line. It starts at 100, below the
        ' "Device List" label at 70. Each drawn line adds 10, and each block heading adds 10
        ' before and 10 after. An A4 page is 842 points high, so the 750 limit leaves a bottom
        ' margin.
        Dim Count As Integer = 100
        ' One black brush is shared by every heading and line in the document.
        Dim XBrush As PdfSharp.Drawing.XSolidBrush = PdfSharp.Drawing.XBrushes.Black

        ' All four section flags are set to True here, so each of the four sections below is drawn
        ' on every call, whatever values the flags held before.
        checkStatusRx = True
        checkStatusRy = True
        checkStatusRWr = True
        checkStatusRWw = True 'For test

        ' txt holds the full semicolon-separated text returned by a helper. txt_2 collects the
        ' characters of the line being built until its ';' arrives.
        Dim txt_2 As String = ""
        Dim txt As String = ""

        ' ******************* STEP 2 : SAVE ********************************

        If checkStatusRx Then

            ' Every page break uses the same rule: once Count exceeds 750, add a page, set it to
            ' A4, bind gfx1 to it, and restart Count near the top (20 or 30, depending on the
            ' block).
            If Count > 750 Then
                page = doc.AddPage
                page.Size = PdfSharp.PageSize.A4
                gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                Count = 30
            End If

            On Error GoTo Err_Export
            ' All section text is left-aligned at x = 113. The rectangle extends a full page width
            ' and height from its anchor, so with TopLeft the string starts at (113, Count) and is
            ' not clipped by the box.
            gfx1.DrawString("STATUS WORD HEAD STATION (Rx):", fontTitle_2, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)

            Count = Count + 10
            ' The helper receives the Rx device type and start address as typed in the form, plus
            ' the fixed argument 16. It returns lines that each end with ';'.
            txt = Global_StatusWord_HeadStation_Rx_PDF(RxDeviceType.Text, RxStartAddress.Text, 16)
            txt_2 = ""
            ' Splitting works like this. For txt = "A;B;" with Count = 110, "A" is drawn at 110
            ' and "B" at 120, and Count ends at 130. Characters after the last ';' stay in txt_2
            ' and are never drawn. An empty txt gives the range 0 To -1, so nothing is drawn.
            For i = 0 To Len(txt) - 1
                If txt.Chars(i) <> ";"c Then
                    txt_2 = txt_2 + txt.Chars(i)
                End If

                If txt.Chars(i) = ";"c Then
                    gfx1.DrawString(txt_2, fontTitle_1, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                    txt_2 = ""
                    Count = Count + 10
                End If
            Next

            ' Module positions run from 1 to Rows.Count - 1, so index 0 is never listed.
            ' Module_Selected is read at the same index as the rows, and the page limit is checked
            ' once per position, before its heading.
            For i = 1 To SliceIO_Main.ModuleInfo.Rows.Count - 1
                If Count > 750 Then
                    page = doc.AddPage
                    page.Size = PdfSharp.PageSize.A4
                    gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                    Count = 20
                End If

                ' XML_Name selects the case. A name that matches none of this section's cases
                ' draws nothing and leaves Count unchanged, so only Rx-type modules appear here.
                Dim module_name_select As String = SliceIO_Main.Module_Selected(i).XML_Name

                Select Case module_name_select

                    ' The plain name and the E-suffixed name share one case and one helper, so
                    ' both variants produce the same block layout.
                    Case "NZ2FTS4_4DE", "NZ2FTS4_4D"
                        Count = Count + 10

                        ' The heading shows the module type and its position i, so the reader can
                        ' match each block to its slot in the module list.
                        gfx1.DrawString("NZ2FTS4-4D(E) - Pos(" & i & ") :", fontTitle_2, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                        Count = Count + 10
                        ' The position i is passed to the helper so that the returned lines
                        ' describe that slot. The Rx device type, the start address and the fixed
                        ' argument 150 are passed unchanged.
                        txt = Global_NZ2FTS4_4DE_Rx_PDF(RxDeviceType.Text, RxStartAddress.Text, 150, i)

                        txt_2 = ""
                        For y = 0 To Len(txt) - 1
                            If txt.Chars(y) <> ";"c Then
                                txt_2 = txt_2 + txt.Chars(y)
                            End If

                            If txt.Chars(y) = ";"c Then
                                ' Inside each block the limit is checked before every drawn line,
                                ' so a long block continues on a new page. In this case the new
                                ' page restarts at 20; the other cases restart at 30.
                                If Count > 750 Then
                                    page = doc.AddPage
                                    page.Size = PdfSharp.PageSize.A4
                                    gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                                    Count = 20
                                End If

                                gfx1.DrawString(txt_2, fontTitle_1, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                                txt_2 = ""
                                Count = Count + 10
                            End If
                        Next

                    ' Same layout as the case above: a 10-point gap, the heading, then the
                    ' helper's lines. This case has its own helper and restarts new pages at 30.
                    Case "NZ2FTS3_8DE", "NZ2FTS3_8D"
                        Count = Count + 10

                        gfx1.DrawString("NZ2FTS3-8D(E) - Pos(" & i & ") :", fontTitle_2, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                        Count = Count + 10
                        txt = Global_NZ2FTS3_8DE_Rx_PDF(RxDeviceType.Text, RxStartAddress.Text, 150, i)

                        txt_2 = ""
                        For y = 0 To Len(txt) - 1
                            If txt.Chars(y) <> ";"c Then
                                txt_2 = txt_2 + txt.Chars(y)
                            End If

                            If txt.Chars(y) = ";"c Then
                                If Count > 750 Then
                                    page = doc.AddPage
                                    page.Size = PdfSharp.PageSize.A4
                                    gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                                    Count = 30
                                End If

                                gfx1.DrawString(txt_2, fontTitle_1, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                                txt_2 = ""
                                Count = Count + 10
                            End If
                        Next

                    ' Same layout again, with the position-specific helper for this module pair.
                    Case "NZ2FTS1_16DE", "NZ2FTS1_16D"
                        Count = Count + 10

                        gfx1.DrawString("NZ2FTS1_16D(E) - Pos(" & i & ") :", fontTitle_2, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                        Count = Count + 10
                        txt = Global_NZ2FTS1_16DE_Rx_PDF(RxDeviceType.Text, RxStartAddress.Text, 150, i)

                        txt_2 = ""
                        For y = 0 To Len(txt) - 1
                            If txt.Chars(y) <> ";"c Then
                                txt_2 = txt_2 + txt.Chars(y)
                            End If

                            If txt.Chars(y) = ";"c Then
                                If Count > 750 Then
                                    page = doc.AddPage
                                    page.Size = PdfSharp.PageSize.A4
                                    gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                                    Count = 30
                                End If

                                gfx1.DrawString(txt_2, fontTitle_1, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                                txt_2 = ""
                                Count = Count + 10
                            End If
                        Next

                    ' This case matches a single name, with no E-suffixed variant, and follows the
                    ' same heading-then-lines layout.
                    Case "NZ2FTS2_4A"
                        Count = Count + 10

                        gfx1.DrawString("NZ2FTS2-4A - Pos(" & i & ") :", fontTitle_2, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                        Count = Count + 10
                        txt = Global_NZ2FTS2_4A_Rx_PDF(RxDeviceType.Text, RxStartAddress.Text, 150, i)

                        txt_2 = ""
                        For y = 0 To Len(txt) - 1
                            If txt.Chars(y) <> ";"c Then
                                txt_2 = txt_2 + txt.Chars(y)
                            End If

                            If txt.Chars(y) = ";"c Then
                                If Count > 750 Then
                                    page = doc.AddPage
                                    page.Size = PdfSharp.PageSize.A4
                                    gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                                    Count = 30
                                End If

                                gfx1.DrawString(txt_2, fontTitle_1, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                                txt_2 = ""
                                Count = Count + 10
                            End If
                        Next

                End Select

            Next i

            'System Area
            Count = Count + 10
            ' After every Rx module block comes one system-area block for the head station. It
            ' starts 10 points below the last module line.
            gfx1.DrawString("SYSTEM AREA HEAD STATION (Rx) :", fontTitle_2, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
            Count = Count + 10
            ' The system-area helper takes the same Rx inputs and the argument 16, with no
            ' position, because the block describes the head station rather than a slot.
            txt = Global_System_Area_HeadStation_Rx_PDF(RxDeviceType.Text, RxStartAddress.Text, 16)
            txt_2 = ""
            For i = 0 To Len(txt) - 1
                If txt.Chars(i) <> ";"c Then
                    txt_2 = txt_2 + txt.Chars(i)
                End If

                If txt.Chars(i) = ";"c Then
                    If Count > 750 Then
                        page = doc.AddPage
                        page.Size = PdfSharp.PageSize.A4
                        gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                        Count = 30
                    End If

                    gfx1.DrawString(txt_2, fontTitle_1, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                    txt_2 = ""
                    Count = Count + 10
                End If
            Next

        End If

        ' The Ry section continues on the same page after the Rx section. The 10-point gap is
        ' added first and then checked against the limit, so the heading never starts below 750.
        If checkStatusRy Then
            'System Area
            Count = Count + 10
            If Count > 750 Then
                page = doc.AddPage
                page.Size = PdfSharp.PageSize.A4
                gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                Count = 30
            End If

            gfx1.DrawString("SYSTEM AREA HEAD STATION (Ry) :", fontTitle_2, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
            ' Here the helper is called after the heading is drawn, and Count moves down only
            ' afterwards. The order does not change the output because the helper does no drawing.
            txt = Global_System_Area_HeadStation_Ry_PDF(RyDeviceType.Text, RyStartAddress.Text, 16)
            Count = Count + 10
            ' Same splitting as the Rx blocks, except that the page limit is checked before each
            ' line is drawn.
            For i = 0 To Len(txt) - 1
                If txt.Chars(i) <> ";"c Then
                    txt_2 = txt_2 + txt.Chars(i)
                End If

                If txt.Chars(i) = ";"c Then
                    If Count > 750 Then
                        page = doc.AddPage
                        page.Size = PdfSharp.PageSize.A4
                        gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                        Count = 30
                    End If

                    gfx1.DrawString(txt_2, fontTitle_1, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                    txt_2 = ""
                    Count = Count + 10
                End If
            Next

            ' The Ry module loop has no page check before each heading. Page breaks happen only
            ' inside the line loops of the matched cases.
            For i = 1 To SliceIO_Main.ModuleInfo.Rows.Count - 1
                Dim module_name_select As String = SliceIO_Main.Module_Selected(i).XML_Name

                Select Case module_name_select
                    ' A module pair that appears in Ry gets a block here. Its heading and lines
                    ' use the Ry device type and start address.
                    Case "NZ2FTS4_4TE", "NZ2FTS4_4T"

                        Count = Count + 10
                        gfx1.DrawString("NZ2FTS4-4T(E) - Pos(" & i & ") :", fontTitle_2, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                        Count = Count + 10
                        txt = Global_NZ2FTS4_4TE_Ry_PDF(RyDeviceType.Text, RyStartAddress.Text, 150, i)
                        txt_2 = ""
                        For y = 0 To Len(txt) - 1
                            If txt.Chars(y) <> ";"c Then
                                txt_2 = txt_2 + txt.Chars(y)
                            End If

                            If txt.Chars(y) = ";"c Then
                                If Count > 750 Then
                                    page = doc.AddPage
                                    page.Size = PdfSharp.PageSize.A4
                                    gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                                    Count = 30
                                End If

                                gfx1.DrawString(txt_2, fontTitle_1, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                                txt_2 = ""
                                Count = Count + 10
                            End If
                        Next

                    ' Same layout: a 10-point gap, the heading with the position, then the lines
                    ' from this pair's Ry helper.
                    Case "NZ2FTS2_8TE", "NZ2FTS2_8T"

                        Count = Count + 10
                        gfx1.DrawString("NZ2FTS2-8T(E) - Pos(" & i & ") :", fontTitle_2, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                        Count = Count + 10
                        txt = Global_NZ2FTS2_8TE_Ry_PDF(RyDeviceType.Text, RyStartAddress.Text, 150, i)
                        txt_2 = ""
                        For y = 0 To Len(txt) - 1
                            If txt.Chars(y) <> ";"c Then
                                txt_2 = txt_2 + txt.Chars(y)
                            End If

                            If txt.Chars(y) = ";"c Then
                                If Count > 750 Then
                                    page = doc.AddPage
                                    page.Size = PdfSharp.PageSize.A4
                                    gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                                    Count = 30
                                End If

                                gfx1.DrawString(txt_2, fontTitle_1, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                                txt_2 = ""
                                Count = Count + 10
                            End If
                        Next

                    ' Same layout, for the 16-point Ry pair.
                    Case "NZ2FTS1_16TE", "NZ2FTS1_16T"

                        Count = Count + 10
                        gfx1.DrawString("NZ2FTS1-16T(E) - Pos(" & i & ") :", fontTitle_2, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                        Count = Count + 10
                        txt = Global_NZ2FTS1_16TE_Ry_PDF(RyDeviceType.Text, RyStartAddress.Text, 150, i)
                        txt_2 = ""
                        For y = 0 To Len(txt) - 1
                            If txt.Chars(y) <> ";"c Then
                                txt_2 = txt_2 + txt.Chars(y)
                            End If

                            If txt.Chars(y) = ";"c Then
                                If Count > 750 Then
                                    page = doc.AddPage
                                    page.Size = PdfSharp.PageSize.A4
                                    gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                                    Count = 30
                                End If

                                gfx1.DrawString(txt_2, fontTitle_1, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                                txt_2 = ""
                                Count = Count + 10
                            End If
                        Next

                    ' A single-name case, drawn with the same layout as the Ry cases above it.
                    Case "NZ2FTS3_4R"

                        Count = Count + 10
                        gfx1.DrawString("NZ2FTS3-4R - Pos(" & i & ") :", fontTitle_2, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                        Count = Count + 10
                        txt = Global_NZ2FTS3_4R_Ry_PDF(RyDeviceType.Text, RyStartAddress.Text, 150, i)
                        txt_2 = ""
                        For y = 0 To Len(txt) - 1
                            If txt.Chars(y) <> ";"c Then
                                txt_2 = txt_2 + txt.Chars(y)
                            End If

                            If txt.Chars(y) = ";"c Then
                                If Count > 750 Then
                                    page = doc.AddPage
                                    page.Size = PdfSharp.PageSize.A4
                                    gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                                    Count = 30
                                End If

                                gfx1.DrawString(txt_2, fontTitle_1, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                                txt_2 = ""
                                Count = Count + 10
                            End If
                        Next

                End Select

            Next i

            'System Area
            Count = Count + 10
            gfx1.DrawString("SYSTEM AREA HEAD STATION (Ry) :", fontTitle_2, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
            Count = Count + 10
            ' The second Ry system-area block calls a different helper, with the argument 150
            ' instead of 16. Its heading text is the same as the first Ry block's.
            txt = Global_System_Area_HeadStation_Ry_2_PDF(RyDeviceType.Text, RyStartAddress.Text, 150)
            txt_2 = ""
            For i = 0 To Len(txt) - 1
                If txt.Chars(i) <> ";"c Then
                    txt_2 = txt_2 + txt.Chars(i)
                End If

                If txt.Chars(i) = ";"c Then
                    If Count > 750 Then
                        page = doc.AddPage
                        page.Size = PdfSharp.PageSize.A4
                        gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                        Count = 30
                    End If

                    gfx1.DrawString(txt_2, fontTitle_1, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                    txt_2 = ""
                    Count = Count + 10
                End If

            Next

        End If

        ' The RWr section follows the Ry section on the same running position. The gap is added
        ' and checked before the heading, just as in Ry.
        If checkStatusRWr Then
            'System Area
            ' Status Word
            Count = Count + 10
            If Count > 750 Then
                page = doc.AddPage
                page.Size = PdfSharp.PageSize.A4
                gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                Count = 30
            End If

            gfx1.DrawString("SYSTEM AREA HEAD STATION (RWr) :", fontTitle_2, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
            Count = Count + 10
            ' The RWr system-area helper takes the RWr device type and start address with the
            ' fixed argument 150.
            txt = Global_System_Area_HeadStation_RWr_PDF(RWrDeviceType.Text, RWrStartAddress.Text, 150)
            txt_2 = ""
            For i = 0 To Len(txt) - 1
                If txt.Chars(i) <> ";"c Then
                    txt_2 = txt_2 + txt.Chars(i)
                End If

                If txt.Chars(i) = ";"c Then
                    If Count > 750 Then
                        page = doc.AddPage
                        page.Size = PdfSharp.PageSize.A4
                        gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                        Count = 30
                    End If

                    gfx1.DrawString(txt_2, fontTitle_1, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                    txt_2 = ""
                    Count = Count + 10
                End If
            Next

            Count = Count + 10
            gfx1.DrawString("STATUS WORD HEAD STATION(RWr) :", fontTitle_2, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
            Count = Count + 10
            ' The head-station status-word text depends on HeadModuleName: each of the two names
            ' selects its own helper, and both get the same RWr inputs.
            Select Case SliceIO_Main.HeadModuleName
                Case "NZ2FT-GN"
                    txt = Global_Status_Word_HeadStation_RWr_PDF_TSN(RWrDeviceType.Text, RWrStartAddress.Text, 150)
                Case "NZ2FT-BT"
                    txt = Global_Status_Word_HeadStation_RWr_PDF_CClink(RWrDeviceType.Text, RWrStartAddress.Text, 150)
            End Select

            txt_2 = ""
            For i = 0 To Len(txt) - 1
                If txt.Chars(i) <> ";"c Then
                    txt_2 = txt_2 + txt.Chars(i)
                End If

                If txt.Chars(i) = ";"c Then
                    If Count > 750 Then
                        page = doc.AddPage
                        page.Size = PdfSharp.PageSize.A4
                        gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                        Count = 30
                    End If

                    gfx1.DrawString(txt_2, fontTitle_1, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                    txt_2 = ""
                    Count = Count + 10
                End If
            Next

            ' Module blocks follow the status word. Each position is tested against the RWr cases,
            ' so only modules with RWr data are listed.
            For i = 1 To SliceIO_Main.ModuleInfo.Rows.Count - 1

                Dim module_name_select As String = SliceIO_Main.Module_Selected(i).XML_Name

                Select Case module_name_select
                    Case "NZ2FTS_60AD4"
                        Count = Count + 10
                        gfx1.DrawString("NZ2FTS-60AD4 - Pos(" & i & ") :", fontTitle_2, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                        Count = Count + 10
                        ' RWr module helpers receive the fixed argument 160 and the position i,
                        ' together with the RWr inputs.
                        txt = Global_NZ2FTS_60AD4_RWr_PDF(RWrDeviceType.Text, RWrStartAddress.Text, 160, i)
                        txt_2 = ""
                        For y = 0 To Len(txt) - 1
                            If txt.Chars(y) <> ";"c Then
                                txt_2 = txt_2 + txt.Chars(y)
                            End If

                            If txt.Chars(y) = ";"c Then
                                If Count > 750 Then
                                    page = doc.AddPage
                                    page.Size = PdfSharp.PageSize.A4
                                    gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                                    Count = 30
                                End If

                                gfx1.DrawString(txt_2, fontTitle_1, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                                txt_2 = ""
                                Count = Count + 10
                            End If
                        Next

                    Case "NZ2FTS_60RD4"
                        Count = Count + 10
                        gfx1.DrawString("NZ2FTS-60RD4 - Pos(" & i & ") :", fontTitle_2, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                        Count = Count + 10
                        txt = Global_NZ2FTS_60RD4_RWr_PDF(RWrDeviceType.Text, RWrStartAddress.Text, 160, i)
                        txt_2 = ""
                        For y = 0 To Len(txt) - 1
                            If txt.Chars(y) <> ";"c Then
                                ' In this case the limit is checked each time a non-separator
                                ' character is appended, rather than before drawing. The page can
                                ' therefore change while a line is being built, and the line is
                                ' then drawn at the restarted Count when its ';' arrives.
                                If Count > 750 Then
                                    page = doc.AddPage
                                    page.Size = PdfSharp.PageSize.A4
                                    gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                                    Count = 30
                                End If

                                txt_2 = txt_2 + txt.Chars(y)
                            End If

                            If txt.Chars(y) = ";"c Then
                                gfx1.DrawString(txt_2, fontTitle_1, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                                txt_2 = ""
                                Count = Count + 10
                            End If
                        Next
                    ' Back to the usual pattern, where the page check comes just before each line
                    ' is drawn.
                    Case "NZ2FTS_60TD4"
                        Count = Count + 10
                        gfx1.DrawString("NZ2FTS-60TD4 - Pos(" & i & ") :", fontTitle_2, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                        Count = Count + 10
                        txt = Global_NZ2FTS_60TD4_RWr_PDF(RWrDeviceType.Text, RWrStartAddress.Text, 160, i)
                        txt_2 = ""
                        For y = 0 To Len(txt) - 1
                            If txt.Chars(y) <> ";"c Then
                                txt_2 = txt_2 + txt.Chars(y)
                            End If

                            If txt.Chars(y) = ";"c Then
                                If Count > 750 Then
                                    page = doc.AddPage
                                    page.Size = PdfSharp.PageSize.A4
                                    gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                                    Count = 30
                                End If

                                gfx1.DrawString(txt_2, fontTitle_1, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                                txt_2 = ""
                                Count = Count + 10
                            End If
                        Next

                    ' This module name also appears as a case in the RWw section. A module at this
                    ' position therefore gets one block in RWr and another in RWw, each from its
                    ' own helper.
                    Case "NZ2FTS_D62P2"
                        Count = Count + 10
                        gfx1.DrawString("NZ2FTS-D62P2 - Pos(" & i & ") :", fontTitle_2, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                        Count = Count + 10
                        txt = Global_NZ2FTS_D62P2_RWr_PDF(RWrDeviceType.Text, RWrStartAddress.Text, 160, i)
                        txt_2 = ""
                        For y = 0 To Len(txt) - 1
                            If txt.Chars(y) <> ";"c Then
                                txt_2 = txt_2 + txt.Chars(y)
                            End If

                            If txt.Chars(y) = ";"c Then
                                If Count > 750 Then
                                    page = doc.AddPage
                                    page.Size = PdfSharp.PageSize.A4
                                    gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                                    Count = 30
                                End If

                                gfx1.DrawString(txt_2, fontTitle_1, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                                txt_2 = ""
                                Count = Count + 10
                            End If
                        Next

                    ' Same layout, with this module's RWr helper.
                    Case "NZ2FTS_D66D1"
                        Count = Count + 10
                        gfx1.DrawString("NZ2FTS-D66D1 - Pos(" & i & ") :", fontTitle_2, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                        Count = Count + 10
                        txt = Global_NZ2FTS_D66D1_RWr_PDF(RWrDeviceType.Text, RWrStartAddress.Text, 160, i)
                        txt_2 = ""
                        For y = 0 To Len(txt) - 1
                            If txt.Chars(y) <> ";"c Then
                                txt_2 = txt_2 + txt.Chars(y)
                            End If

                            If txt.Chars(y) = ";"c Then
                                If Count > 750 Then
                                    page = doc.AddPage
                                    page.Size = PdfSharp.PageSize.A4
                                    gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                                    Count = 30
                                End If

                                gfx1.DrawString(txt_2, fontTitle_1, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                                txt_2 = ""
                                Count = Count + 10
                            End If
                        Next

                    ' This name is also handled in RWw. In this RWr case the page check happens as
                    ' each character is appended, as in the earlier case that works the same way.
                    Case "NZ2FT_C24"
                        Count = Count + 10
                        gfx1.DrawString("NZ2FT-C24 - Pos(" & i & ") :", fontTitle_2, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                        Count = Count + 10
                        txt = Global_NZ2FT_C24_RWr_PDF(RWrDeviceType.Text, RWrStartAddress.Text, 160, i)
                        txt_2 = ""
                        For y = 0 To Len(txt) - 1
                            If txt.Chars(y) <> ";"c Then
                                If Count > 750 Then
                                    page = doc.AddPage
                                    page.Size = PdfSharp.PageSize.A4
                                    gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                                    Count = 30
                                End If

                                txt_2 = txt_2 + txt.Chars(y)
                            End If

                            If txt.Chars(y) = ";"c Then
                                gfx1.DrawString(txt_2, fontTitle_1, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                                txt_2 = ""
                                Count = Count + 10
                            End If
                        Next

                End Select

            Next
        End If

        ' The RWw section is last. It starts with its system-area block, then adds one block for
        ' each position that matches an RWw case.
        If checkStatusRWw Then

            'System Area
            Count = Count + 10
            If Count > 750 Then
                page = doc.AddPage
                page.Size = PdfSharp.PageSize.A4
                gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                Count = 30
            End If

            gfx1.DrawString("SYSTEM AREA HEAD STATION (RWw) :", fontTitle_2, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)

            Count = Count + 10
            ' The RWw system-area helper takes the RWw device type, the start address and the
            ' fixed argument 150.
            txt = Global_System_Area_HeadStation_RWw_PDF(RWwDeviceType.Text, RWwStartAddress.Text, 150)
            txt_2 = ""
            For i = 0 To Len(txt) - 1
                If txt.Chars(i) <> ";"c Then
                    txt_2 = txt_2 + txt.Chars(i)
                End If

                If txt.Chars(i) = ";"c Then
                    If Count > 750 Then
                        page = doc.AddPage
                        page.Size = PdfSharp.PageSize.A4
                        gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                        Count = 30
                    End If

                    gfx1.DrawString(txt_2, fontTitle_1, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                    txt_2 = ""
                    Count = Count + 10
                End If
            Next

            ' Positions are scanned again from 1, in the same order as in the earlier sections.
            For i = 1 To SliceIO_Main.ModuleInfo.Rows.Count - 1

                Dim module_name_select As String = SliceIO_Main.Module_Selected(i).XML_Name

                Select Case module_name_select
                    ' A single-name case with its own RWw helper. It uses the usual
                    ' check-before-draw page rule.
                    Case "NZ2FTS_60DA4"
                        Count = Count + 10
                        gfx1.DrawString("NZ2FTS-60DA4 - Pos(" & i & ") :", fontTitle_2, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                        Count = Count + 10
                        txt = Global_NZ2FTS_60DA4_RWw_PDF(RWwDeviceType.Text, RWwStartAddress.Text, 160, i)
                        txt_2 = ""
                        For y = 0 To Len(txt) - 1
                            If txt.Chars(y) <> ";"c Then
                                txt_2 = txt_2 + txt.Chars(y)
                            End If

                            If txt.Chars(y) = ";"c Then
                                If Count > 750 Then
                                    page = doc.AddPage
                                    page.Size = PdfSharp.PageSize.A4
                                    gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                                    Count = 30
                                End If

                                gfx1.DrawString(txt_2, fontTitle_1, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                                txt_2 = ""
                                Count = Count + 10
                            End If
                        Next
                    ' This is the second block for this module. Its RWr block was drawn earlier,
                    ' and here the RWw helper supplies its output-side lines.
                    Case "NZ2FTS_D62P2"
                        Count = Count + 10
                        gfx1.DrawString("NZ2FTS-D62P2 - Pos(" & i & ") :", fontTitle_2, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                        Count = Count + 10
                        txt = Global_NZ2FTS_D62P2_RWw_PDF(RWwDeviceType.Text, RWwStartAddress.Text, 160, i)
                        txt_2 = ""
                        For y = 0 To Len(txt) - 1
                            If txt.Chars(y) <> ";"c Then
                                txt_2 = txt_2 + txt.Chars(y)
                            End If

                            If txt.Chars(y) = ";"c Then
                                If Count > 750 Then
                                    page = doc.AddPage
                                    page.Size = PdfSharp.PageSize.A4
                                    gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                                    Count = 30
                                End If

                                gfx1.DrawString(txt_2, fontTitle_1, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                                txt_2 = ""
                                Count = Count + 10
                            End If
                        Next

                    ' This is also the RWw counterpart of a module already listed under RWr.
                    Case "NZ2FT_C24"
                        Count = Count + 10
                        gfx1.DrawString("NZ2FT-C24 - Pos(" & i & ") :", fontTitle_2, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                        Count = Count + 10
                        txt = Global_NZ2FT_C24_RWw_PDF(RWwDeviceType.Text, RWwStartAddress.Text, 160, i)
                        txt_2 = ""
                        For y = 0 To Len(txt) - 1
                            If txt.Chars(y) <> ";"c Then
                                txt_2 = txt_2 + txt.Chars(y)
                            End If

                            If txt.Chars(y) = ";"c Then
                                If Count > 750 Then
                                    page = doc.AddPage
                                    page.Size = PdfSharp.PageSize.A4
                                    gfx1 = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                                    Count = 30
                                End If

                                gfx1.DrawString(txt_2, fontTitle_1, XBrush, New PdfSharp.Drawing.XRect(113, Count, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                                txt_2 = ""
                                Count = Count + 10
                            End If
                        Next

                End Select
            Next

        End If

        ' ******************* STEP 3 : OPEN FILE ********************************

        On Error GoTo Err_Export
        ' Save writes every page added so far. A failure here jumps to Err_Export, and the success
        ' message is never shown.
        doc.Save(Fichier)
        ' This message is reached only after Save returns without error.
        MsgBox("List Of Devices File (PDF) Saved !", vbInformation)
        ' Opens the saved file with the program the shell associates with PDF. The file is saved
        ' whether or not this works, so a failure here shows no save error.
        On Error Resume Next
        Process.Start(Fichier)
        ' Exit Sub stops the success path before the Err_Export label, so the error message below
        ' appears only when a jump reaches it.
        Exit Sub

Err_Export:
        ' One message covers every failure up to the save, and the cause is not shown.
        MsgBox("Erreur during PDF save", vbCritical, "Error")

    End Sub
End Class
