' Stand-in for the GrapeCity.ActiveReports report engine as the client uses it: SectionDocument holds
' the report document the report service returns, read as text and cut into pages (at form feeds and
' every LinesPerPage lines); the Viewer shows those pages; each export writes a file from them. No
' report rendering is rebuilt. Written from the client's calls (ctlReportViewerActiveReports,
' frmReportViewerExport).
Imports System.IO
Imports System.Text

Namespace Global.GrapeCity.ActiveReports.Document

    Public Class SectionDocument
        Friend Const LinesPerPage As Integer = 60
        Friend Const PageWidth As Integer = 850     ' a letter page at 100 dpi
        Friend Const PageHeight As Integer = 1100

        Private mcolPages As New List(Of String())

        Public Property Name As String

        Public Sub New()
            Me.New("")
        End Sub

        Public Sub New(strName As String)
            Name = strName
        End Sub

        ''' <summary>
        ''' Reads the stream as UTF-8 text and cuts it into pages at form feeds and every
        ''' LinesPerPage lines. The ActiveReports SectionDocument.Load instead reads a saved RDF
        ''' report document with its layout, which this stub does not parse.
        ''' </summary>
        Public Sub Load(objStream As Stream)
            Dim strText As String
            Using objReader As New StreamReader(objStream, Encoding.UTF8, True)
                strText = objReader.ReadToEnd()
            End Using
            mcolPages = New List(Of String())
            For Each strSheet As String In strText.Split(ChrW(12))
                ' A form feed that ends the text starts no further page.
                If strSheet.Trim(ControlChars.Cr, ControlChars.Lf) = "" AndAlso mcolPages.Count > 0 Then Continue For
                Dim astrLines() As String = strSheet.Replace(vbCrLf, vbLf).TrimEnd(ControlChars.Lf).Split(ControlChars.Lf)
                For intFirst As Integer = 0 To astrLines.Length - 1 Step LinesPerPage
                    Dim astrPage(Math.Min(LinesPerPage, astrLines.Length - intFirst) - 1) As String
                    Array.Copy(astrLines, intFirst, astrPage, 0, astrPage.Length)
                    mcolPages.Add(astrPage)
                Next
            Next
        End Sub

        ''' <summary>Each page as its lines of text.</summary>
        Friend ReadOnly Property Pages As List(Of String())
            Get
                Return mcolPages
            End Get
        End Property

        ''' <summary>Draws a page on a white sheet of PageWidth x PageHeight units at the given scale.</summary>
        Friend Sub DrawPage(g As Graphics, intPage As Integer, objOrigin As Point, sngScale As Single)
            Dim objSheet As New Rectangle(objOrigin, New Size(CInt(PageWidth * sngScale), CInt(PageHeight * sngScale)))
            g.FillRectangle(Brushes.White, objSheet)
            g.DrawRectangle(Pens.Gray, objSheet)
            Using objFont As New Font(FontFamily.GenericMonospace, Math.Max(1.0F, 13.0F * sngScale), GraphicsUnit.Pixel)
                Dim sngLine As Single = (PageHeight - 100) * sngScale / LinesPerPage
                Dim astrLines() As String = mcolPages(intPage)
                For i As Integer = 0 To astrLines.Length - 1
                    g.DrawString(astrLines(i), objFont, Brushes.Black, objSheet.Left + 50 * sngScale, objSheet.Top + 50 * sngScale + i * sngLine)
                Next
            End Using
        End Sub

        Friend Function PageText(strPageBreak As String) As String
            Return String.Join(strPageBreak, mcolPages.ConvertAll(Function(p) String.Join(vbCrLf, p)))
        End Function
    End Class

End Namespace

Namespace Global.GrapeCity.Viewer.Common.Model

    Public Enum ViewType
        Normal
    End Enum

End Namespace

Namespace Global.GrapeCity.ActiveReports.Viewer.Win

    ''' <summary>The report viewer: a toolbar with page buttons above the page of the document shown.</summary>
    Public Class Viewer
        Inherits UserControl

        Private mobjDocument As GrapeCity.ActiveReports.Document.SectionDocument

        Public ReadOnly Property ReportViewer As PageView
        Public ReadOnly Property Toolbar As ViewerToolbar
        Public ReadOnly Property TableOfContents As New TableOfContentsPane
        Public Property TabTitleLength As Integer

        Public Sub New()
            ReportViewer = New PageView(Me) With {.Dock = DockStyle.Fill}
            Toolbar = New ViewerToolbar(Me)
            Controls.Add(ReportViewer)
            Controls.Add(Toolbar.ToolStrip)
        End Sub

        Public Property Document As GrapeCity.ActiveReports.Document.SectionDocument
            Get
                Return mobjDocument
            End Get
            Set(value As GrapeCity.ActiveReports.Document.SectionDocument)
                mobjDocument = value
                ReportViewer.CurrentPage = 0
            End Set
        End Property

        Friend ReadOnly Property PageCount As Integer
            Get
                If mobjDocument Is Nothing Then Return 0
                Return mobjDocument.Pages.Count
            End Get
        End Property
    End Class

    ''' <summary>The viewer's toolbar: previous/next page and the page number; callers add their own items.</summary>
    Public Class ViewerToolbar
        Private ReadOnly mobjViewer As Viewer
        Private ReadOnly mobjPage As New ToolStripLabel

        Public ReadOnly Property ToolStrip As New ToolStrip With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden}

        Friend Sub New(objViewer As Viewer)
            mobjViewer = objViewer
            ToolStrip.Items.Add("< Previous", Nothing, Sub() Turn(-1))
            ToolStrip.Items.Add(mobjPage)
            ToolStrip.Items.Add("Next >", Nothing, Sub() Turn(1))
            ShowPage()
        End Sub

        Public Property Font As Font
            Get
                Return ToolStrip.Font
            End Get
            Set(value As Font)
                ToolStrip.Font = value
            End Set
        End Property

        Private Sub Turn(intBy As Integer)
            mobjViewer.ReportViewer.CurrentPage += intBy
        End Sub

        Friend Sub ShowPage()
            If mobjViewer.PageCount = 0 Then
                mobjPage.Text = "No pages"
            Else
                mobjPage.Text = "Page " & (mobjViewer.ReportViewer.CurrentPage + 1) & " of " & mobjViewer.PageCount
            End If
        End Sub
    End Class

    ''' <summary>The page area: draws the current page (0-based) of the viewer's document.</summary>
    Public Class PageView
        Inherits Panel

        Private ReadOnly mobjViewer As Viewer
        Private mintPage As Integer
        Private msngZoom As Single = -1

        ''' <summary>
        ''' These three properties are stored but never read, so this stub always draws a single
        ''' page. The ActiveReports viewer can instead lay out several pages in a grid of these
        ''' columns and rows.
        ''' </summary>
        Public Property MultiplePageCols As Integer
        Public Property MultiplePageRows As Integer
        Public Property ViewType As GrapeCity.Viewer.Common.Model.ViewType

        Friend Sub New(objViewer As Viewer)
            mobjViewer = objViewer
            AutoScroll = True
            BackColor = SystemColors.ControlDark
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        End Sub

        Public Property CurrentPage As Integer
            Get
                Return mintPage
            End Get
            Set(value As Integer)
                mintPage = Math.Max(0, Math.Min(value, mobjViewer.PageCount - 1))
                mobjViewer.Toolbar?.ShowPage()
                Relayout()
            End Set
        End Property

        ''' <summary>1 is 100%; -1 fits the page to the width of the view.</summary>
        Public Property Zoom As Single
            Get
                Return msngZoom
            End Get
            Set(value As Single)
                msngZoom = value
                Relayout()
            End Set
        End Property

        Private ReadOnly Property PageScale As Single
            Get
                If msngZoom > 0 Then Return msngZoom
                Return Math.Max(0.1F, CSng((Width - SystemInformation.VerticalScrollBarWidth - 44) / GrapeCity.ActiveReports.Document.SectionDocument.PageWidth))
            End Get
        End Property

        Private Sub Relayout()
            AutoScrollMinSize = New Size(CInt(GrapeCity.ActiveReports.Document.SectionDocument.PageWidth * PageScale) + 40, CInt(GrapeCity.ActiveReports.Document.SectionDocument.PageHeight * PageScale) + 40)
            Invalidate()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            If msngZoom <= 0 Then Relayout()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            e.Graphics.Clear(BackColor)
            If mobjViewer.PageCount > 0 Then
                mobjViewer.Document.DrawPage(e.Graphics, mintPage, New Point(20 + AutoScrollPosition.X, 20 + AutoScrollPosition.Y), PageScale)
            End If
            MyBase.OnPaint(e)
        End Sub
    End Class

    ''' <summary>
    ''' Holds Text and Width only, and no pane is ever shown in this stub. The ActiveReports viewer
    ''' displays a table-of-contents pane beside the page.
    ''' </summary>
    Public Class TableOfContentsPane
        Public Property Text As String
        Public Property Width As Integer
    End Class

End Namespace

Namespace Global.GrapeCity.ActiveReports.Export.Word.Section

    Public Class TextExport
        Public Sub Export(objDocument As GrapeCity.ActiveReports.Document.SectionDocument, strFilePath As String)
            File.WriteAllText(strFilePath, objDocument.PageText(vbCrLf & ChrW(12)))
        End Sub
    End Class

    ''' <summary>
    ''' Writes the page text as plain monospace RTF with a page break between pages. The
    ''' ActiveReports RtfExport reproduces the report's layout and formatting instead.
    ''' </summary>
    Public Class RtfExport
        Public Sub Export(objDocument As GrapeCity.ActiveReports.Document.SectionDocument, strFilePath As String)
            Dim sb As New StringBuilder("{\rtf1\ansi{\fonttbl{\f0\fmodern Courier New;}}\f0\fs20 ")
            For Each ch As Char In objDocument.PageText(ChrW(12))
                Select Case ch
                    Case "\"c, "{"c, "}"c : sb.Append("\"c).Append(ch)
                    Case ControlChars.Lf : sb.Append("\par" & vbCrLf)
                    Case ChrW(12) : sb.Append("\page" & vbCrLf)
                    Case ControlChars.Cr
                    Case Else
                        If AscW(ch) < 128 Then sb.Append(ch) Else sb.Append("\u" & CShort(AscW(ch) - If(AscW(ch) > 32767, 65536, 0)) & "?")
                End Select
            Next
            File.WriteAllText(strFilePath, sb.Append("}").ToString(), Encoding.ASCII)
        End Sub
    End Class

End Namespace

Namespace Global.GrapeCity.ActiveReports.Export.Html.Section

    Public Class HtmlExport
        Public Sub Export(objDocument As GrapeCity.ActiveReports.Document.SectionDocument, strFilePath As String)
            Dim sb As New StringBuilder("<html><head><meta charset=""utf-8""><title>" & Net.WebUtility.HtmlEncode(objDocument.Name) & "</title></head><body>")
            For Each astrPage As String() In objDocument.Pages
                sb.Append("<pre>").Append(Net.WebUtility.HtmlEncode(String.Join(vbCrLf, astrPage))).Append("</pre><hr>")
            Next
            File.WriteAllText(strFilePath, sb.Append("</body></html>").ToString())
        End Sub
    End Class

End Namespace

Namespace Global.GrapeCity.ActiveReports.Export.Excel.Section

    ''' <summary>Writes an Excel 2003 XML workbook: one worksheet per page, one row per line.</summary>
    Public Class XlsExport
        ''' <summary>
        ''' Writes SpreadsheetML text rather than the binary Excel file that the ActiveReports
        ''' XlsExport produces.
        ''' </summary>
        Public Sub Export(objDocument As GrapeCity.ActiveReports.Document.SectionDocument, strFilePath As String)
            Dim sb As New StringBuilder("<?xml version=""1.0""?><Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")
            For i As Integer = 0 To objDocument.Pages.Count - 1
                sb.Append("<Worksheet ss:Name=""Page " & (i + 1) & """><Table>")
                For Each strLine As String In objDocument.Pages(i)
                    sb.Append("<Row><Cell><Data ss:Type=""String"">").Append(Security.SecurityElement.Escape(strLine)).Append("</Data></Cell></Row>")
                Next
                sb.Append("</Table></Worksheet>")
            Next
            File.WriteAllText(strFilePath, sb.Append("</Workbook>").ToString())
        End Sub
    End Class

End Namespace

Namespace Global.GrapeCity.ActiveReports.Export.Image.Tiff.Section

    ''' <summary>
    ''' Writes the pages, drawn as the viewer draws them at 100%, one below the other in a single TIFF
    ''' image (Mono's GDI+ cannot add frames to a TIFF).
    ''' </summary>
    Public Class TiffExport
        ''' <summary>
        ''' The ActiveReports TiffExport writes one TIFF frame per page, not a single tall image.
        ''' </summary>
        Public Sub Export(objDocument As GrapeCity.ActiveReports.Document.SectionDocument, strFilePath As String)
            Dim intHeight As Integer = GrapeCity.ActiveReports.Document.SectionDocument.PageHeight + 1
            Using objImage As New Bitmap(GrapeCity.ActiveReports.Document.SectionDocument.PageWidth + 1, intHeight * Math.Max(1, objDocument.Pages.Count))
                Using g As Graphics = Graphics.FromImage(objImage)
                    g.Clear(Color.White)
                    For i As Integer = 0 To objDocument.Pages.Count - 1
                        objDocument.DrawPage(g, i, New Point(0, i * intHeight), 1)
                    Next
                End Using
                objImage.Save(strFilePath, Imaging.ImageFormat.Tiff)
            End Using
        End Sub
    End Class

End Namespace

Namespace Global.GrapeCity.ActiveReports.Export.Pdf.Section

    ''' <summary>Writes a PDF with one page per document page, its lines set in Courier.</summary>
    Public Class PdfExport
        ''' <summary>
        ''' Sets each text line in Courier on a letter-sized page. The ActiveReports PdfExport
        ''' renders the report's own layout, fonts and graphics.
        ''' </summary>
        Public Sub Export(objDocument As GrapeCity.ActiveReports.Document.SectionDocument, strFilePath As String)
            Dim objLatin1 As Encoding = Encoding.GetEncoding(28591)
            Dim sb As New StringBuilder("%PDF-1.4" & vbLf)
            Dim colOffsets As New List(Of Integer)
            Dim intPages As Integer = objDocument.Pages.Count
            Dim AddObject = Sub(strBody As String)
                                colOffsets.Add(sb.Length)
                                sb.Append(colOffsets.Count & " 0 obj" & vbLf & strBody & vbLf & "endobj" & vbLf)
                            End Sub
            ' Objects: 1 catalog, 2 page tree, 3 font, then a page and its content for each page.
            Dim sbKids As New StringBuilder
            For i As Integer = 0 To intPages - 1
                sbKids.Append(4 + 2 * i & " 0 R ")
            Next
            AddObject("<< /Type /Catalog /Pages 2 0 R >>")
            AddObject("<< /Type /Pages /Kids [" & sbKids.ToString() & "] /Count " & intPages & " >>")
            AddObject("<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>")
            For i As Integer = 0 To intPages - 1
                Dim sbText As New StringBuilder("BT /F1 10 Tf 12 TL 40 752 Td" & vbLf)
                For Each strLine As String In objDocument.Pages(i)
                    sbText.Append("(" & strLine.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)").Replace(vbTab, "    ") & ") Tj T*" & vbLf)
                Next
                sbText.Append("ET")
                Dim strStream As String = objLatin1.GetString(objLatin1.GetBytes(sbText.ToString()))
                AddObject("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 612 792] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (5 + 2 * i) & " 0 R >>")
                AddObject("<< /Length " & strStream.Length & " >>" & vbLf & "stream" & vbLf & strStream & vbLf & "endstream")
            Next
            Dim intXref As Integer = sb.Length
            sb.Append("xref" & vbLf & "0 " & (colOffsets.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For Each intOffset As Integer In colOffsets
                sb.Append(intOffset.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            sb.Append("trailer" & vbLf & "<< /Size " & (colOffsets.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & intXref & vbLf & "%%EOF" & vbLf)
            File.WriteAllBytes(strFilePath, objLatin1.GetBytes(sb.ToString()))
        End Sub
    End Class

End Namespace
