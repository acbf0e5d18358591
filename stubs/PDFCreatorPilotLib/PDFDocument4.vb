' Stand-in for the PDFCreatorPilotLib COM library: the members clsStampaModello calls, done with PDFsharp.
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO

Public Enum fontCharset
    fcDefault = 1
End Enum

Public Class PDFDocument4
    Private Doc As New PdfDocument
    Private Pagina As PdfPage
    Private Grafica As XGraphics
    Private ReadOnly Fonts As New List(Of String)
    Private Carattere As XFont

    Shared Sub New()
        If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New FontMonospazio
    End Sub

    ''' <summary>Accepted and ignored: there is no licence to check.</summary>
    Public Sub SetLicenseData(ByVal Nome As String, ByVal Chiave As String)
    End Sub

    ''' <summary>Opens a PDF file for changes; its first page becomes the current page.</summary>
    Public Sub Open(ByVal Percorso As String, ByVal Password As String)
        ChiudiGrafica()
        Doc = PdfReader.Open(Percorso, Password, PdfDocumentOpenMode.Modify)
        Pagina = If(Doc.PageCount > 0, Doc.Pages(0), Nothing)
    End Sub

    ''' <summary>Adds every page of another PDF file at the end of this document.</summary>
    Public Sub Append(ByVal Percorso As String, ByVal Password As String)
        ChiudiGrafica()
        Using Altro = PdfReader.Open(Percorso, Password, PdfDocumentOpenMode.Import)
            For Each P As PdfPage In Altro.Pages
                Doc.AddPage(P)
            Next
        End Using
    End Sub

    ''' <summary>Writes the document to a file. ApriDopo (open it afterwards) is not supported and must be False.</summary>
    Public Sub SaveToFile(ByVal Percorso As String, ByVal ApriDopo As Boolean)
        ChiudiGrafica()
        Doc.Save(Percorso)
    End Sub

    ''' <summary>Registers a font and returns its number for UseFont (regular only: every caller passes False for the styles; the charset is ignored).</summary>
    Public Function AddFont(ByVal Nome As String, ByVal Grassetto As Boolean, ByVal Corsivo As Boolean, ByVal Sottolineato As Boolean, ByVal Barrato As Boolean, ByVal Charset As fontCharset) As Integer
        Fonts.Add(Nome)
        Return Fonts.Count - 1
    End Function

    Public Sub UseFont(ByVal Font As Integer, ByVal Dimensione As Double)
        Carattere = New XFont(Fonts(Font), Dimensione, XFontStyleEx.Regular)
    End Sub

    ''' <summary>Writes text on the current page with its baseline at (X, Y), in points from the top-left corner.</summary>
    Public Sub ShowTextAt(ByVal X As Double, ByVal Y As Double, ByVal Testo As String)
        If String.IsNullOrEmpty(Testo) Then Exit Sub
        If Pagina Is Nothing Then Pagina = Doc.AddPage()
        If Grafica Is Nothing Then Grafica = XGraphics.FromPdfPage(Pagina, XGraphicsPdfPageOptions.Append)
        Grafica.DrawString(Testo, Carattere, XBrushes.Black, X, Y)
    End Sub

    Private Sub ChiudiGrafica()
        If Grafica IsNot Nothing Then Grafica.Dispose()
        Grafica = Nothing
    End Sub
End Class

''' <summary>Every family (the code asks only for "Lucida Console") resolves to DejaVu Sans Mono from fonts-dejavu-core.</summary>
Friend Class FontMonospazio
    Implements IFontResolver

    Private Const Cartella As String = "/usr/share/fonts/truetype/dejavu/"

    Public Function ResolveTypeface(familyName As String, bold As Boolean, italic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
        Return New FontResolverInfo("DejaVuSansMono" & If(bold, "-Bold", "") & If(italic, If(bold, "Oblique", "-Oblique"), ""))
    End Function

    Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
        Return System.IO.File.ReadAllBytes(Cartella & faceName & ".ttf")
    End Function
End Class
