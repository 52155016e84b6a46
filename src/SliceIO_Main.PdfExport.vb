' Renders the configured module list into a PDF, saves it to the given path and opens it, and also
' picks the station-occupied and expanded-cycle settings shown in two form labels. PDF reads the
' ModuleInfo grid, the header picture box and the grille images. It draws a first page with the
' assembly picture, its length and a row listing, then a further page of per-article quantities
' taken from ListeOfData, which merges grid rows by article number. STA_OCCUPIED fills the two
' labels from the four memory totals; PDF only copies their current text, so what it prints
' depends on that having run. Under Option Compare Text, the string equality tests here ignore
' case.
Option Compare Text
Imports System
Imports System.IO
Imports System.Math
Partial Public Class SliceIO_Main
    Inherits System.Windows.Forms.Form

    '################################### FONCTION DGV to PDF ###################################

    Private Sub PDF(ByVal Fichier As String)

        ' Any error from here on up to Save, Save included, ends in the single message at Erreur.
        On Error GoTo Erreur

        Dim MyDocument As New PdfSharp.Pdf.PdfDocument
        MyDocument.Info.Title = "Slice IO Configuration"
        MyDocument.Info.Author = "Contoso Automation Ltd"
        MyDocument.Info.Subject = "Performed with Slice IO Configurator Software"

        Dim page As PdfSharp.Pdf.PdfPage = MyDocument.AddPage()
        Dim gr As PdfSharp.Drawing.XGraphics = PdfSharp.Drawing.XGraphics.FromPdfPage(page)

        ' The logo bitmap is encoded to PNG in memory because the XImage is built from a stream;
        ' the resulting XImage is drawn again on the quantity page.
        Dim MyStream As MemoryStream = New MemoryStream()
        My.Resources.LOGO_SolreRex.Save(MyStream, Imaging.ImageFormat.Png)
        Dim logo As PdfSharp.Drawing.XImage = PdfSharp.Drawing.XImage.FromStream(MyStream)

        ' The drawn size is the bitmap's pixel size divided by 16, in PDF points. For example, a
        ' 640 by 320 logo becomes 40 by 20 at the top-left corner.
        gr.DrawImage(logo, New PdfSharp.Drawing.XRect(15, 10, (My.Resources.LOGO_SolreRex.Width) / 16, (My.Resources.LOGO_SolreRex.Height) / 16))

        '####################################################

        Dim Font As New PdfSharp.Drawing.XFont("Verdana", 20, PdfSharp.Drawing.XFontStyle.BoldItalic)
        ' The layout rectangle starts at x 0 and spans the whole page width, so TopCenter centres
        ' the title horizontally, 10 points from the top.
        gr.DrawString("Slice IO Configuration", Font, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(0, 10, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopCenter)

        Font = New PdfSharp.Drawing.XFont("Verdana", 8, PdfSharp.Drawing.XFontStyle.Bold Or PdfSharp.Drawing.XFontStyle.Underline)

        ' With an empty grid nothing else is drawn and no quantity page is added, so the saved
        ' file holds only this page's logo and title.
        If ModuleInfo.Rows.Count <> 0 Then

            gr.DrawString("Your Configuration :", Font, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(10, 70, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)

            Dim Bg_Xinitial As Single = 10
            Dim Bg_Yinitial As Single = 100
            Dim Ecart As Single = 17.7

            Dim SliceStream As MemoryStream = New MemoryStream()
            Dim SliceImage As PdfSharp.Drawing.XImage

            If ModuleInfo.Rows.Count > 0 Then
                PictureBoxHeader.Image.Save(SliceStream, Imaging.ImageFormat.Png)
                SliceImage = PdfSharp.Drawing.XImage.FromStream(SliceStream)

                ' The header picture is drawn at a quarter of its on-screen size, with its left
                ' edge at x 10 and its top at y 100.
                gr.DrawImage(SliceImage, New PdfSharp.Drawing.XRect(Bg_Xinitial, Bg_Yinitial, PictureBoxHeader.Width / 4, PictureBoxHeader.Height / 4))
            End If

            ' Module pictures run left to right: grille(0) at x 27.7, then each next one 5.4
            ' further on, so grille(2) lands at 10 + 28.5 = 38.5. Ecart ends as 17.7 + 5.4 ×
            ' (Compteur_Module − 1), and the dimension line below reads that final value.
            If Compteur_Module > 0 Then

                SliceStream = New MemoryStream()
                grille(0).Image.Save(SliceStream, Imaging.ImageFormat.Png)
                SliceImage = PdfSharp.Drawing.XImage.FromStream(SliceStream)

                gr.DrawImage(SliceImage, New PdfSharp.Drawing.XRect(Bg_Xinitial + Ecart, Bg_Yinitial, grille(0).Width / 4, grille(0).Height / 4))

                If Compteur_Module > 1 Then

                    For i As Integer = 1 To Compteur_Module - 1

                        Ecart += 5.4

                        SliceStream = New MemoryStream()
                        grille(i).Image.Save(SliceStream, Imaging.ImageFormat.Png)
                        SliceImage = PdfSharp.Drawing.XImage.FromStream(SliceStream)

                        gr.DrawImage(SliceImage, New PdfSharp.Drawing.XRect(Bg_Xinitial + Ecart, Bg_Yinitial, grille(i).Width / 4, grille(0).Height / 4))

                    Next

                End If

            End If

            '########################################## DRAW FIRST LINE ################### 

            Dim Pen As New PdfSharp.Drawing.XPen(PdfSharp.Drawing.XColors.Black, 0.5)

            ' The dimension line runs at y 150 from x 10 to one step past the last module's left
            ' edge; with three modules that is 10 + 28.5 + 5.4 = 43.9. The next two lines add
            ' 4-point end ticks at both ends.
            gr.DrawLine(Pen, Bg_Xinitial, Bg_Yinitial + 50, Bg_Xinitial + Ecart + 5.4, Bg_Yinitial + 50)
            gr.DrawLine(Pen, Bg_Xinitial, Bg_Yinitial + 48, Bg_Xinitial, Bg_Yinitial + 52)
            gr.DrawLine(Pen, Bg_Xinitial + Ecart + 5.4, Bg_Yinitial + 48, Bg_Xinitial + Ecart + 5.4, Bg_Yinitial + 52)


            '########################################## FOOTER FOR LINE 1 ################### 
            Dim Xrect As Single = (Bg_Xinitial + Ecart + 5.4) / 2
            ' The length label sits just under the line, and its x is half the line's right end,
            ' 21.95 in the three-module case.
            Dim Yrect As Single = Bg_Yinitial + 52

            Font = New PdfSharp.Drawing.XFont("Arial", 3, PdfSharp.Drawing.XFontStyle.Regular)
            ' Full_length is 71.5 plus 11.5 per grid row, and the label subtracts 11.5, so 4 rows
            ' print 60 + 46 = 106 mm. The total length printed further down comes out as the same
            ' figure.
            Dim Full_length As Single = 71.5

            For i As Integer = 0 To ModuleInfo.Rows.Count - 1
                Full_length += 11.5
            Next

            If ModuleInfo.Rows.Count = 0 Then
                Full_length = 11.5
            End If

            gr.DrawString(Full_length - 11.5 & " mm", Font, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(Xrect, Yrect, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)

            '########################################## LIST OF BRACKET / PRODUCT ################### 

            Font = New PdfSharp.Drawing.XFont("Arial", 6, PdfSharp.Drawing.XFontStyle.Bold)
            Dim TextString2 As String = "POSITION                 PRODUCT NAME                       DESCRIPTION"
            Dim Pen2 As New PdfSharp.Drawing.XPen(PdfSharp.Drawing.XColors.Black, 0.7)

            ' The rule at y 190 underlines the column titles drawn at y 180, and row text starts
            ' just below it at y 200.
            gr.DrawLine(Pen2, 30, 190, 530, 190)

            gr.DrawString(TextString2, Font, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(30, 180, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)

            '########################################## PRINT MODULE NUMBER / NAME ################### 

            Font = New PdfSharp.Drawing.XFont("Arial", 6, PdfSharp.Drawing.XFontStyle.Regular)
            Dim Module_Lenght As Single = 71.5 '11.5 (Start Bracket) + 10 (End Plate) + 50 (Bargraph)
            Dim Page_Added As Boolean = False
            Dim Yrect2 As Single = 0
            ' Y of row 0 on the current page; it is set to 10 once the extra page is added.
            Dim Yrect_ADDpage As Single = 200
            Dim Blue_Line As Boolean = False

            Dim Brush_Color As PdfSharp.Drawing.XBrush = PdfSharp.Drawing.XBrushes.Black


            For i As Integer = 0 To ModuleInfo.Rows.Count - 1
                ' Rows 0 to 50 go on the first page at y 200 to 700. At row 51 one A4 page is
                ' added and rows continue from y 20. Page_Added limits this to a single
                ' extra page.
                If i > 50 And Page_Added = False Then

                    page = MyDocument.AddPage()
                    page.Size = PdfSharp.PageSize.A4
                    gr = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                    Page_Added = True
                    Yrect_ADDpage = 10
                End If

                ' Worked: row 50 sits at 200 + 500 = 700 on the first page, and row 52 sits at 10
                ' + 20 = 30 on the extra page.
                If i <= 50 Then
                    Yrect2 = Yrect_ADDpage + (i * 10)
                Else
                    Yrect2 = Yrect_ADDpage + ((i - 50) * 10)
                End If

                ' Blue_Line flips after each row, so even rows print in black and odd rows in
                ' blue.
                If Blue_Line = False Then
                    Brush_Color = PdfSharp.Drawing.XBrushes.Black
                Else
                    Brush_Color = PdfSharp.Drawing.XBrushes.Blue
                End If

                'Number
                gr.DrawString(i, Font, Brush_Color, New PdfSharp.Drawing.XRect(30, Yrect2, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)

                'Name
                gr.DrawString(ModuleInfo.Rows(i).Cells(1).Value, Font, Brush_Color, New PdfSharp.Drawing.XRect(113, Yrect2, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)

                'Designation                
                gr.DrawString(ModuleInfo.Rows(i).Cells(2).Value, Font, Brush_Color, New PdfSharp.Drawing.XRect(200, Yrect2, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)

                ' Module_Lenght grows by 11.5 per row, the same step Full_length used, so both
                ' lengths on this page agree.
                Module_Lenght += 11.5
                Blue_Line = Not (Blue_Line)
            Next

            If ModuleInfo.Rows.Count = 0 Then
                Yrect2 = 200
                Module_Lenght = 11.5
            End If

            ' Row 0 is left out of the count, so 5 rows give 4, and a single row prints the fixed
            ' zero text. Subtraction binds tighter than &, so the count is computed before it is
            ' joined to the text.
            If ModuleInfo.Rows.Count > 1 Then
                gr.DrawString("Total of modules (Head module is not included) : " & ModuleInfo.Rows.Count - 1, Font, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(113, Yrect2 + 30, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
            Else
                gr.DrawString("Total of modules : 0", Font, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(113, Yrect2 + 30, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
            End If

            ' The total length is placed 10 below the module count, which is 30 below the last
            ' row's y. After a page break both follow the last row onto the extra page.
            gr.DrawString("Total Lenght (including End bracket and End plate) : " & Module_Lenght - 11.5 & " mm", Font, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(113, Yrect2 + 40, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)

            ' The two label texts set by STA_OCCUPIED are copied here in green only when row 0's
            ' name cell equals this fixed name.
            If ModuleInfo.Rows(0).Cells(1).Value = "NZ2FT-BT" Then
                gr.DrawString(StationOccuped_TXT.Text, Font, PdfSharp.Drawing.XBrushes.Green, New PdfSharp.Drawing.XRect(113, Yrect2 + 50, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                gr.DrawString(Expended_Cycle_TXT.Text, Font, PdfSharp.Drawing.XBrushes.Green, New PdfSharp.Drawing.XRect(113, Yrect2 + 60, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
            End If


        '################################### SECOND PAGE ########################################

        page = MyDocument.AddPage()
        ' The quantity page is always a new A4 page after the last listing page. Rebinding gr
        ' makes every later draw land on it.
        page.Size = PdfSharp.PageSize.A4
        gr = PdfSharp.Drawing.XGraphics.FromPdfPage(page)

        ' Reuses the first page's logo XImage at the same size and position.
        gr.DrawImage(logo, New PdfSharp.Drawing.XRect(15, 10, (My.Resources.LOGO_SolreRex.Width) / 16, (My.Resources.LOGO_SolreRex.Height) / 16))


        Font = New PdfSharp.Drawing.XFont("Verdana", 20, PdfSharp.Drawing.XFontStyle.BoldItalic)
        gr.DrawString("Slice IO Configuration", Font, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(0, 10, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopCenter)

        '################################### FOOTER FOR SECOND PAGE ########################################
        Yrect_ADDpage = 120

        Font = New PdfSharp.Drawing.XFont("Verdana", 8, PdfSharp.Drawing.XFontStyle.Bold Or PdfSharp.Drawing.XFontStyle.Underline)
        gr.DrawString("Total Of Modules :", Font, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(10, 70, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)

        Font = New PdfSharp.Drawing.XFont("Arial", 6, PdfSharp.Drawing.XFontStyle.Bold)
        TextString2 = "ARTICLE NUMBER                 PRODUCT NAME                       QUANTITY"
        Pen2 = New PdfSharp.Drawing.XPen(PdfSharp.Drawing.XColors.Black, 0.7)

        ' The rule at y 110 sits under the column titles at y 100, and article rows start at y
        ' 120.
        gr.DrawLine(Pen2, 30, 110, 330, 110)

        gr.DrawString(TextString2, Font, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(30, 100, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)

        '########################################## PRINT ARTICLE NUMBER / NAME / QUANTITY ################### 

        Font = New PdfSharp.Drawing.XFont("Arial", 6, PdfSharp.Drawing.XFontStyle.Regular)
        ' ListeOfData returns one slot per grid row plus one, and only the first row of each
        ' article number holds a nonzero Quantity.
        Dim Data() As Product_Information
        Dim position As Integer = 0
        Data = ListeOfData()
        Brush_Color = PdfSharp.Drawing.XBrushes.Black

        For i As Integer = 0 To ModuleInfo.Rows.Count - 1
            ' Slots with Quantity 0 are skipped, and position advances only on printed lines, so
            ' the table has no gaps. For article rows A, B, A, the lines are A with 2 at y 120 and
            ' B with 1 at y 130.
            If Data(i).Quantity > 0 Then
                Yrect2 = Yrect_ADDpage + (position * 10)

                gr.DrawString(Data(i).Article_Number, Font, Brush_Color, New PdfSharp.Drawing.XRect(40, Yrect2, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                gr.DrawString(Data(i).Module_Name, Font, Brush_Color, New PdfSharp.Drawing.XRect(118, Yrect2, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                gr.DrawString(Data(i).Quantity, Font, Brush_Color, New PdfSharp.Drawing.XRect(210, Yrect2, page.Width, page.Height), PdfSharp.Drawing.XStringFormats.TopLeft)
                position += 1
            End If
        Next

        End If


        '#######################################################################################################
        MyDocument.Save(Fichier)
        ' Opens the saved file with the program Windows associates with its extension. The file is
        ' saved whether or not this works, so a failure here shows no save error.
        On Error Resume Next
        System.Diagnostics.Process.Start(Fichier)
        ' Leaves before the label, so a successful save never reaches the error message.
        Exit Sub
Erreur:
        MsgBox("Erreur during save", MsgBoxStyle.Critical, "Error")
    End Sub

    ''' <summary>
    ''' Chooses a table cell whose row gives the expanded-cycle setting and whose column gives the
    ''' stations occupied. The cell's STA value must cover the larger of the Rx/Ry totals and its CE
    ''' value the larger of the RWr/RWw totals. The choice is then written into the two labels.
    ''' </summary>
    Private Sub STA_OCCUPIED()

        ' Each dimension is declared 0 to 4, but only indices 0 to 3 are filled and scanned. Every
        ' row of both tables strictly increases from left to right.
        Dim Module_STA(4, 4) As Integer
        Dim Module_CE(4, 4) As Integer

        StationOccuped_TXT.Visible = True
        Expended_Cycle_TXT.Visible = True


        Module_STA(0, 0) = 32
        Module_STA(0, 1) = 64
        Module_STA(0, 2) = 96
        Module_STA(0, 3) = 128

        Module_STA(1, 0) = 32
        Module_STA(1, 1) = 96
        Module_STA(1, 2) = 160
        Module_STA(1, 3) = 224

        Module_STA(2, 0) = 64
        Module_STA(2, 1) = 192
        Module_STA(2, 2) = 320
        Module_STA(2, 3) = 448

        Module_STA(3, 0) = 128
        Module_STA(3, 1) = 384
        Module_STA(3, 2) = 640
        Module_STA(3, 3) = 896


        Module_CE(0, 0) = 4
        Module_CE(0, 1) = 8
        Module_CE(0, 2) = 12
        Module_CE(0, 3) = 16

        Module_CE(1, 0) = 8
        Module_CE(1, 1) = 16
        Module_CE(1, 2) = 24
        Module_CE(1, 3) = 32

        Module_CE(2, 0) = 16
        Module_CE(2, 1) = 32
        Module_CE(2, 2) = 48
        Module_CE(2, 3) = 64

        Module_CE(3, 0) = 32
        Module_CE(3, 1) = 64
        Module_CE(3, 2) = 96
        Module_CE(3, 3) = 128


        Dim STA_SIZE As Integer
        Dim CE_SIZE As Integer
        ' STA_SIZE is the larger of the Rx and Ry totals, raised to 32 when it is zero so that the
        ' smallest cell still matches. CE_SIZE is likewise the larger of RWr and RWw, raised to 4.
        If BT_Memory_Size_Rx_Total > BT_Memory_Size_Ry_Total Then
            STA_SIZE = BT_Memory_Size_Rx_Total
        Else
            STA_SIZE = BT_Memory_Size_Ry_Total
        End If
        If STA_SIZE = 0 Then
            STA_SIZE = 32
        End If
        If BT_Memory_Size_RWr_Total > BT_Memory_Size_RWw_Total Then
            CE_SIZE = BT_Memory_Size_RWr_Total
        Else
            CE_SIZE = BT_Memory_Size_RWw_Total
        End If
        If CE_SIZE = 0 Then
            CE_SIZE = 4
        End If
        Dim Position(4) As Position_Occupee
        Dim i As Integer
        Dim j As Integer
        Dim STA_SIZE_SELECT As Integer
        Dim CE_SIZE_COMPARE As Integer
        Dim STA_SIZE_SELECT_COMP As Integer
        Dim CE_SIZE_SELECT As Integer
        Dim CE_SIZE_SELECT_COMP As Integer
        ' 897 is one above the largest STA cell, 896, so the first cell that fits is always
        ' accepted.
        STA_SIZE_SELECT = 897
        STA_SIZE_SELECT_COMP = 0

        Dim p As Integer

        For p = 0 To 3
            Position(p).Position_Expended_Cycle = 0
            Position(p).Position_Occuped_station = 0
        Next
        ' A row-major scan records each cell that is at least STA_SIZE and no larger than the
        ' smallest value accepted so far. Because rows strictly increase, at most one cell per row
        ' is taken, four at most, which fits Position's five slots. Example with STA_SIZE 100:
        ' (0,3)=128, then (3,0)=128, so the count is 2.
        For i = 0 To 3
            For j = 0 To 3
                If (Module_STA(i, j) >= STA_SIZE) And (Module_STA(i, j) <= STA_SIZE_SELECT) Then
                    STA_SIZE_SELECT = Module_STA(i, j)
                    Position(STA_SIZE_SELECT_COMP).Position_Expended_Cycle = i
                    Position(STA_SIZE_SELECT_COMP).Position_Occuped_station = j
                    STA_SIZE_SELECT_COMP = STA_SIZE_SELECT_COMP + 1
                End If
            Next
        Next

        ' 128 is the largest CE cell, so any fitting candidate wins the first comparison.
        CE_SIZE_COMPARE = 128
        Dim IC As Integer
        Dim CE_Request_Found As Boolean
        Dim Expended_Cyle As Integer
        Dim Occupied_Sta As Integer

        ' Checks whether any of the smallest-STA candidates also has enough CE capacity.
        For IC = 0 To STA_SIZE_SELECT_COMP - 1
            If (Module_CE(Position(IC).Position_Expended_Cycle, Position(IC).Position_Occuped_station) >= CE_SIZE) Then
                CE_Request_Found = True
            End If
        Next
        If CE_Request_Found = True Then
            ' Among those candidates, keeps the one with the smallest fitting CE value, and
            ' because of <= the later one wins a tie. Continuing the example with CE_SIZE 20:
            ' (0,3) has 16 and fails, while (3,0) has 32 and is chosen, giving Octuple and 1
            ' Occupied.
            For IC = 0 To STA_SIZE_SELECT_COMP - 1
                If (Module_CE(Position(IC).Position_Expended_Cycle, Position(IC).Position_Occuped_station) >= CE_SIZE) And (Module_CE(Position(IC).Position_Expended_Cycle, Position(IC).Position_Occuped_station) <= CE_SIZE_COMPARE) Then
                    CE_SIZE_COMPARE = Module_CE(Position(IC).Position_Expended_Cycle, Position(IC).Position_Occuped_station)
                    ' Expended_Cyle takes the row and Occupied_Sta the column. The Select Cases
                    ' and label texts below rely on this pairing.
                    Expended_Cyle = Position(IC).Position_Expended_Cycle
                    Occupied_Sta = Position(IC).Position_Occuped_station
                End If
            Next


        Else

            ' No STA candidate had enough CE, so the same scan runs on the CE table, and the first
            ' result in scan order that also meets STA_SIZE is taken. Example with STA_SIZE 32 and
            ' CE_SIZE 40: the STA scan found (0,0) and (1,0), with CE 4 and 8. The CE scan finds
            ' only (2,2)=48, whose STA of 320 fits, giving Quadruple and 3 Occupied.
            CE_SIZE_SELECT = 128
            CE_SIZE_SELECT_COMP = 0

            For i = 0 To 3
                For j = 0 To 3
                    If (Module_CE(i, j) >= CE_SIZE) And (Module_CE(i, j) <= CE_SIZE_SELECT) Then
                        CE_SIZE_SELECT = Module_CE(i, j)
                        Position(CE_SIZE_SELECT_COMP).Position_Expended_Cycle = i
                        Position(CE_SIZE_SELECT_COMP).Position_Occuped_station = j
                        CE_SIZE_SELECT_COMP = CE_SIZE_SELECT_COMP + 1
                    End If
                Next
            Next

            ' If no cell qualifies, Expended_Cyle and Occupied_Sta keep their default 0, and the
            ' labels show the first cell.
            For IC = 0 To CE_SIZE_SELECT_COMP - 1
                If (Module_CE(Position(IC).Position_Expended_Cycle, Position(IC).Position_Occuped_station) >= CE_SIZE) And (Module_STA(Position(IC).Position_Expended_Cycle, Position(IC).Position_Occuped_station) >= STA_SIZE) Then
                    Expended_Cyle = Position(IC).Position_Expended_Cycle
                    Occupied_Sta = Position(IC).Position_Occuped_station
                    Exit For
                End If
            Next


        End If

        Dim CE_SELECT As String
        Dim STA_SELECT As String

        ' A selection is shown only when each of the four totals stays within its matching
        ' maximum. If any total exceeds its maximum, both labels read Error and the computed cell
        ' is ignored.
        If ((BT_Memory_Size_Rx_Total <= BT_Memory_MAX_Size_Rx_Total) And (BT_Memory_Size_Ry_Total <= BT_Memory_MAX_Size_Ry_Total) And (BT_Memory_Size_RWr_Total <= BT_Memory_MAX_Size_RWr_Total) And (BT_Memory_Size_RWw_Total <= BT_Memory_MAX_Size_RWw_Total)) Then

            Select Case Expended_Cyle
                Case 0
                    CE_SELECT = "Single"
                Case 1
                    CE_SELECT = "Double"
                Case 2
                    CE_SELECT = "Quadruple"
                Case 3
                    CE_SELECT = "Octuple"
                Case Else
                    CE_SELECT = "Error"
            End Select

            Select Case Occupied_Sta
                Case 0
                    STA_SELECT = "1 Occupied"
                Case 1
                    STA_SELECT = "2 Occupied"
                Case 2
                    STA_SELECT = "3 Occupied"
                Case 3
                    STA_SELECT = "4 Occupied"
                Case Else
                    STA_SELECT = "Error"
            End Select


            ' STA_SELECT comes from the column and goes to the station label; CE_SELECT comes from
            ' the row and goes to the cycle label. The bracketed figures are the chosen cell's
            ' capacities, e.g. 64 and 16.
            StationOccuped_TXT.Text = "STA Occupied : " & STA_SELECT & " (Total Rx/Ry= " & Module_STA(Expended_Cyle, Occupied_Sta) & ")"
            Expended_Cycle_TXT.Text = "Expended Cycle : " & CE_SELECT & " (Total RWw/RWr= " & Module_CE(Expended_Cyle, Occupied_Sta) & ")"

            Exit Sub
        Else

            CE_SELECT = "Error"
            STA_SELECT = "Error"
            StationOccuped_TXT.Text = "STA Occupied : " & STA_SELECT
            Expended_Cycle_TXT.Text = "Expended Cycle : " & CE_SELECT


            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Counts grid rows per article number. Each row's article is compared with the slots up to its
    ''' own index: the first matching slot gains one, or else the row's own slot gets its article,
    ''' name, description and Quantity 1. The first row of each article therefore carries the total,
    ''' and the slots of later duplicates keep Quantity 0.
    ''' </summary>
    Private Function ListeOfData() As Product_Information()

        Dim Data() As Product_Information
        ' The upper bound is Rows.Count, so the array has one slot more than there are rows.
        ReDim Data(ModuleInfo.Rows.Count)

        Dim Already_ADD As Boolean = False

        For i As Integer = 0 To ModuleInfo.Rows.Count - 1
            Already_ADD = False

            For j As Integer = 0 To i
                ' Already_ADD stops the count after the first match, so each row adds to only one
                ' slot.
                If Data(j).Article_Number = ModuleInfo.Rows(i).Cells(0).Value And Already_ADD = False Then
                    Data(j).Quantity += 1
                    Already_ADD = True
                End If
            Next

            If Already_ADD = False Then
                Data(i).Article_Number = ModuleInfo.Rows(i).Cells(0).Value
                Data(i).Module_Name = ModuleInfo.Rows(i).Cells(1).Value
                Data(i).Module_Designation = ModuleInfo.Rows(i).Cells(2).Value
                Data(i).Quantity = 1

            End If

        Next

        Return Data
    End Function


    ''' <summary>
    ''' Disposes the designer components container only when disposing is True. The Finally disposes
    ''' the base form even if that call throws.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
