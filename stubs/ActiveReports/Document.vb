' Stand-in for the report engine's document, viewer, printer and PDF export (see ActiveReports.vb).
' Print is the printer's stand-in: it writes the pages' text to a file in the temp folder and says
' where. The viewer and the PDF draw the same page items; the PDF hands on to PDFsharp with a
' Japanese font from the system.
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports ARDocument = DataDynamics.ActiveReports.Document.Document

Namespace DataDynamics.ActiveReports.Document

    Public Class DrawItem
        Public Kind As String                   'Text, Line, Fill
        Public Bounds As RectangleF
        Public Text As String
        Public Field As String
        Public FontSize As Single
        Public Alignment As StringAlignment
        Public Color As Color
    End Class

    Public Class Page
        Public ReadOnly Property Items As New List(Of DrawItem)
    End Class

    Public Class Bookmark
        Public Property Text As String
        Public Property Page As Integer
    End Class

    Public Class Document
        Public Const FontFamilyName As String = "IPAGothic"
        Public Shared ReadOnly PrintFile As String = Path.Combine(Path.GetTempPath(), "ActiveReports_Print.txt")

        Public PageWidth, PageHeight, Margin As Single
        Public ReadOnly Property Pages As New List(Of Page)
        Public ReadOnly Property Bookmarks As New List(Of Bookmark)

        ''' <summary>
        ''' Writes each page's text, line by line, to PrintFile.
        ''' </summary>
        Public Sub Print()
            Using sw As New StreamWriter(PrintFile)
                For intPage As Integer = 1 To Pages.Count
                    sw.WriteLine("=== Page " & intPage & " ===")
                    ' Only Text items reach the file. Those with exactly the same Top share a
                    ' line, joined by two spaces, and lines and fills are dropped. ActiveReports'
                    ' Document.Print sends the drawn pages to a printer.
                    For Each grpLine In Pages(intPage - 1).Items.Where(Function(i) i.Kind = "Text").GroupBy(Function(i) i.Bounds.Top).OrderBy(Function(g) g.Key)
                        sw.WriteLine(String.Join("  ", grpLine.OrderBy(Function(i) i.Bounds.Left).Select(Function(i) i.Text)))
                    Next
                Next
            End Using
            Console.WriteLine("Printed " & Pages.Count & " page(s) to " & PrintFile)
        End Sub
    End Class

End Namespace

Namespace DataDynamics.ActiveReports

    ''' <summary>
    ''' Shows a document's pages one below the other.
    ''' </summary>
    Public Class Viewer
        Inherits ScrollableControl

        Private mDocument As Document.Document

        Public Sub New()
            AutoScroll = True
            DoubleBuffered = True
            BackColor = Color.Gray
        End Sub

        Public Property Document As Document.Document
            Get
                Return mDocument
            End Get
            Set(ByVal value As Document.Document)
                mDocument = value
                AutoScrollMinSize = New Size(CInt(value.PageWidth * 96 / 72) + 20, CInt((value.PageHeight + 10) * value.Pages.Count * 96 / 72))
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If mDocument Is Nothing Then Return
            Dim g As Graphics = e.Graphics
            g.TranslateTransform(AutoScrollPosition.X + 10, AutoScrollPosition.Y)
            ' The scale is fixed at 96/72, points to pixels at 96 DPI, with no toolbar or zoom,
            ' unlike the ActiveReports viewer, which has both.
            g.ScaleTransform(96 / 72.0F, 96 / 72.0F)
            For Each pg As Document.Page In mDocument.Pages
                g.FillRectangle(Brushes.White, 0, 0, mDocument.PageWidth, mDocument.PageHeight)
                ' Only the pages in view are drawn.
                If g.IsVisible(New RectangleF(0, 0, mDocument.PageWidth, mDocument.PageHeight)) Then
                    For Each item As Document.DrawItem In pg.Items
                        Select Case item.Kind
                            Case "Fill"
                                Using br As New SolidBrush(item.Color)
                                    g.FillRectangle(br, item.Bounds)
                                End Using
                            Case "Line"
                                g.DrawLine(Pens.Black, item.Bounds.Left, item.Bounds.Top, item.Bounds.Right, item.Bounds.Bottom)
                            Case Else
                                Using fnt As New Font(ARDocument.FontFamilyName, item.FontSize, GraphicsUnit.Pixel)
                                    g.DrawString(item.Text, fnt, Brushes.Black, item.Bounds, New StringFormat(StringFormatFlags.NoWrap Or StringFormatFlags.NoClip) With {.Alignment = item.Alignment, .LineAlignment = StringAlignment.Center})
                                End Using
                        End Select
                    Next
                End If
                g.TranslateTransform(0, mDocument.PageHeight + 10)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Writes a document's pages to a PDF file.
    ''' </summary>
    Public Class PdfExport

        Private Class SystemFontResolver
            Implements IFontResolver

            Public Function ResolveTypeface(ByVal familyName As String, ByVal bold As Boolean, ByVal italic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
                ' Every face, bold and italic included, resolves to the one font. ActiveReports'
                ' PDF export uses the font each control names.
                Return New FontResolverInfo(ARDocument.FontFamilyName)
            End Function

            Public Function GetFont(ByVal faceName As String) As Byte() Implements IFontResolver.GetFont
                Return File.ReadAllBytes("/usr/share/fonts/opentype/ipafont-gothic/ipag.ttf")
            End Function
        End Class

        Public Sub Export(ByVal document As Document.Document, ByVal filePath As String)
            If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New SystemFontResolver
            Using pdf As New PdfSharp.Pdf.PdfDocument()
                For Each pg As Document.Page In document.Pages
                    Dim pdfPage As PdfSharp.Pdf.PdfPage = pdf.AddPage()
                    pdfPage.Width = XUnit.FromPoint(document.PageWidth)
                    pdfPage.Height = XUnit.FromPoint(document.PageHeight)
                    Using gfx As XGraphics = XGraphics.FromPdfPage(pdfPage)
                        For Each item As Document.DrawItem In pg.Items
                            Dim rect As New XRect(item.Bounds.Left, item.Bounds.Top, item.Bounds.Width, item.Bounds.Height)
                            Select Case item.Kind
                                Case "Fill"
                                    gfx.DrawRectangle(New XSolidBrush(XColor.FromArgb(item.Color.ToArgb())), rect)
                                Case "Line"
                                    gfx.DrawLine(XPens.Black, rect.Left, rect.Top, rect.Right, rect.Bottom)
                                Case Else
                                    Dim fnt As New XFont(ARDocument.FontFamilyName, item.FontSize, XFontStyleEx.Regular, New XPdfFontOptions(PdfSharp.Pdf.PdfFontEncoding.Unicode))
                                    Dim fmt As New XStringFormat With {.Alignment = CType(item.Alignment, XStringAlignment), .LineAlignment = XLineAlignment.Center}
                                    gfx.DrawString(If(item.Text, ""), fnt, XBrushes.Black, rect, fmt)
                            End Select
                        Next
                    End Using
                Next
                pdf.Save(filePath)
            End Using
        End Sub

    End Class

End Namespace
