''' <summary>
''' PDFsharp cannot read the installed fonts under Mono, so both PDF exports take their fonts from
''' here: every family they ask for (Verdana, Arial) is drawn with the DejaVu Sans TrueType files of
''' Debian's fonts-dejavu-core, bold from the bold file and italic simulated.
''' </summary>
Public Class DejaVuFontResolver
    Implements PdfSharp.Fonts.IFontResolver

    ''' <summary>
    ''' PDFsharp accepts a second assignment of the same resolver, so every main window can set this one.
    ''' </summary>
    Public Shared ReadOnly Instance As New DejaVuFontResolver

    Const FontFolder As String = "/usr/share/fonts/truetype/dejavu/"

    Public Function ResolveTypeface(familyName As String, isBold As Boolean, isItalic As Boolean) As PdfSharp.Fonts.FontResolverInfo Implements PdfSharp.Fonts.IFontResolver.ResolveTypeface
        If isBold Then
            Return New PdfSharp.Fonts.FontResolverInfo("DejaVuSans-Bold", False, isItalic)
        End If
        Return New PdfSharp.Fonts.FontResolverInfo("DejaVuSans", False, isItalic)
    End Function

    Public Function GetFont(faceName As String) As Byte() Implements PdfSharp.Fonts.IFontResolver.GetFont
        Return System.IO.File.ReadAllBytes(FontFolder & faceName & ".ttf")
    End Function
End Class
