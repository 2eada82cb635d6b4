' Stands in for the RareFind DigitalDocumentCreation export library (third-party, not available):
' its Graphics exporter. No licence key is valid here, so every page written is marked "Unlicensed".
Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.Drawing.Imaging
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Text

Namespace RareFind.DigitalDocumentCreation
    ' Keeps what Printing draws through a PrintGraphicsWrapper between BeginPage and EndPage (and a
    ' picture layer for what is drawn on the wrapper's Graphics), and at EndDoc writes the pages
    ' to the selected format's Save.FileName (TXT goes to DOCProperties' name with a .TXT ending).
    Public Class Graphics
        Inherits System.ComponentModel.Component

        Public LicenseKey As String = ""
        Public SelectedFormat As DocumentFormats
        Public SilentMode As Boolean
        Public ShowPropertiesDialog As Boolean
        Public ShowProgressDialog As Boolean
        Public OutputToStream As Boolean
        Public UserStream As Stream
        Public ReadOnly DOCProperties As New WordDocument.DOCExport
        Public ReadOnly HTMLProperties As New HTMLDocument.HTMLExport
        Public ReadOnly ImageProperties As New Images.ImageExport
        Public ReadOnly PDFProperties As New PDFDocument.PDFExport
        Public ReadOnly ExcelProperties As New ExcelDocument.ExcelExport
        Public ReadOnly XMLProperties As New XMLDocument.XMLExport

        ' An A4 page in hundredths of an inch, rendered at Dpi.
        Private Const PageW As Single = 827, PageH As Single = 1169, Dpi As Single = 150
        Private Pages As New List(Of Page)
        Private Cur As Page
        Private Scratch As System.Drawing.Graphics

        Private Class Page
            Public Ops As New List(Of DrawOp)
            Public Layer, Img As Bitmap
            Public G As System.Drawing.Graphics
            Public ImgRect As RectangleF
        End Class

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Friend ReadOnly Property PageGraphics() As System.Drawing.Graphics
            Get
                If Cur IsNot Nothing Then Return Cur.G
                If Scratch Is Nothing Then Scratch = Canvas(New Bitmap(8, 8))
                Return Scratch
            End Get
        End Property

        ' Draws on bmp in hundredths of an inch: at 100 dpi a unit is a pixel, scaled up to Dpi.
        Private Shared Function Canvas(ByVal bmp As Bitmap) As System.Drawing.Graphics
            bmp.SetResolution(100, 100)
            Dim g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bmp)
            g.ScaleTransform(Dpi / 100, Dpi / 100)
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            Return g
        End Function

        Friend Sub Add(ByVal op As DrawOp)
            If op.Kind = 0 And op.Fore.A = 0 Then Return
            Cur.Ops.Add(op)
        End Sub

        Public Sub BeginDoc()
            Pages.Clear()
        End Sub

        Public Sub BeginPage()
            Cur = New Page
            Cur.Layer = New Bitmap(CInt(PageW * Dpi / 100), CInt(PageH * Dpi / 100), PixelFormat.Format32bppArgb)
            Cur.G = Canvas(Cur.Layer)
            Pages.Add(Cur)
        End Sub

        ' Marks the page unlicensed and keeps only the drawn part of its picture layer.
        Public Sub EndPage()
            If Cur Is Nothing Then Return
            Cur.Ops.Add(TextOp(Cur.G, "Unlicensed", 20, PageH - 30, True, "Arial", 8, FontStyle.Regular, Color.Red))
            Cur.G.Dispose()
            Dim b As Rectangle = Drawn(Cur.Layer)
            If b.Width > 0 Then
                Cur.Img = Cur.Layer.Clone(b, PixelFormat.Format32bppArgb)
                Cur.ImgRect = New RectangleF(b.X * 100 / Dpi, b.Y * 100 / Dpi, b.Width * 100 / Dpi, b.Height * 100 / Dpi)
            End If
            Cur.Layer.Dispose()
            Cur = Nothing
        End Sub

        Public Sub EndDoc()
            EndPage()
            Dim m As Main = DOCProperties
            If SelectedFormat = DocumentFormats.HTML Then m = HTMLProperties
            If SelectedFormat = DocumentFormats.JPEG Then m = ImageProperties
            If SelectedFormat = DocumentFormats.XLS Then m = ExcelProperties
            If SelectedFormat = DocumentFormats.PDF Then m = PDFProperties
            Dim fn As String = m.Save.FileName
            If Path.DirectorySeparatorChar = "/"c Then fn = fn.Replace("\", "/")
            If SelectedFormat = DocumentFormats.TXT Then fn = Path.ChangeExtension(fn, ".TXT")
            fn = Path.GetFullPath(fn)
            Directory.CreateDirectory(Path.GetDirectoryName(fn))
            Select Case SelectedFormat
                Case DocumentFormats.TXT : WriteTxt(fn)
                Case DocumentFormats.HTML : WriteHtml(fn)
                Case DocumentFormats.JPEG : WriteJpeg(fn)
                Case DocumentFormats.XLS : WriteXls(fn)
                Case DocumentFormats.PDF : WritePdf(fn)
            End Select
            For Each pg As Page In Pages
                If pg.Img IsNot Nothing Then pg.Img.Dispose()
            Next
            Pages.Clear()
            If m.Save.ViewCreatedFile Then Open(fn)
            If m.Save.OpenFolder Then Open(Path.GetDirectoryName(fn))
        End Sub

        Private Shared Sub Open(ByVal target As String)
            Try
                If Path.DirectorySeparatorChar = "\"c Then
                    Process.Start(target)
                Else
                    Process.Start(New ProcessStartInfo("xdg-open", """" & target & """") With {.UseShellExecute = False})
                End If
            Catch
            End Try
        End Sub

        Private Shared Function Drawn(ByVal bmp As Bitmap) As Rectangle
            Dim w As Integer = bmp.Width, h As Integer = bmp.Height
            Dim d As BitmapData = bmp.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
            Dim px(w * h - 1) As Integer
            Runtime.InteropServices.Marshal.Copy(d.Scan0, px, 0, px.Length)
            bmp.UnlockBits(d)
            Dim x0 As Integer = w, y0 As Integer = h, x1 As Integer = -1, y1 As Integer = -1
            For y As Integer = 0 To h - 1
                For x As Integer = 0 To w - 1
                    If (px(y * w + x) And &HFF000000) <> 0 Then
                        If x < x0 Then x0 = x
                        If x > x1 Then x1 = x
                        If y < y0 Then y0 = y
                        y1 = y
                    End If
                Next
            Next
            If x1 < 0 Then Return Rectangle.Empty
            Return Rectangle.FromLTRB(x0, y0, x1 + 1, y1 + 1)
        End Function

        ' Page 1 keeps the file name; page n after it gets n added to the name.
        Private Shared Function PageFile(ByVal fn As String, ByVal n As Integer) As String
            If n = 1 Then Return fn
            Return Path.Combine(Path.GetDirectoryName(fn), Path.GetFileNameWithoutExtension(fn) & n & Path.GetExtension(fn))
        End Function

        ' The page's text runs as lines in reading order, each line left to right.
        Private Shared Function Rows(ByVal pg As Page) As List(Of List(Of DrawOp))
            Dim r As New List(Of List(Of DrawOp)), rowY As Single = -1000
            For Each op As DrawOp In pg.Ops.Where(Function(o) o.Kind = 0 AndAlso o.Text.Trim() <> "").OrderBy(Function(o) o.Y)
                If op.Y - rowY > 5 Then
                    r.Add(New List(Of DrawOp))
                    rowY = op.Y
                End If
                r(r.Count - 1).Add(op)
            Next
            For Each l As List(Of DrawOp) In r
                l.Sort(Function(a, b) a.X.CompareTo(b.X))
            Next
            Return r
        End Function

        Private Shared Function Num(ByVal v As Single) As String
            Return v.ToString("0.###", CultureInfo.InvariantCulture)
        End Function

        Private Shared Function Esc(ByVal s As String) As String
            Return Security.SecurityElement.Escape(s)
        End Function

        Private Shared Function Css(ByVal c As Color) As String
            Return "#" & c.R.ToString("x2") & c.G.ToString("x2") & c.B.ToString("x2")
        End Function

        Private Sub WriteTxt(ByVal fn As String)
            Dim sb As New StringBuilder
            For Each pg As Page In Pages
                If pg IsNot Pages(0) Then sb.Append(ControlChars.FormFeed)
                For Each row As List(Of DrawOp) In Rows(pg)
                    Dim line As String = ""
                    For Each op As DrawOp In row
                        Dim col As Integer = CInt(op.X / 7)
                        If line.Length < col Then
                            line = line.PadRight(col)
                        ElseIf line <> "" Then
                            line = line & " "
                        End If
                        line = line & op.Text.TrimEnd()
                    Next
                    sb.AppendLine(line)
                Next
            Next
            File.WriteAllText(fn, sb.ToString())
        End Sub

        ' SpreadsheetML: a worksheet per page, a row per text line, cells placed by x.
        Private Sub WriteXls(ByVal fn As String)
            Dim sb As New StringBuilder("<?xml version=""1.0""?>" & vbLf & "<?mso-application progid=""Excel.Sheet""?>" & vbLf & _
                "<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">" & vbLf)
            For n As Integer = 1 To Pages.Count
                sb.Append("<Worksheet ss:Name=""Page " & n & """><Table>" & vbLf)
                For Each row As List(Of DrawOp) In Rows(Pages(n - 1))
                    Dim col As Integer = 0
                    sb.Append("<Row>")
                    For Each op As DrawOp In row
                        col = Math.Max(col + 1, CInt(op.X / 40) + 1)
                        sb.Append("<Cell ss:Index=""" & col & """><Data ss:Type=""String"">" & Esc(op.Text.Trim()) & "</Data></Cell>")
                    Next
                    sb.Append("</Row>" & vbLf)
                Next
                sb.Append("</Table></Worksheet>" & vbLf)
            Next
            File.WriteAllText(fn, sb.Append("</Workbook>" & vbLf).ToString())
        End Sub

        ' A file per page: the picture layer as a PNG in ImageFolder, lines and boxes as SVG, text placed on top.
        Private Sub WriteHtml(ByVal fn As String)
            Dim dir As String = Path.GetDirectoryName(fn), imgDir As String = HTMLProperties.ImageFolder & ""
            If Path.DirectorySeparatorChar = "/"c Then imgDir = imgDir.Replace("\", "/")
            imgDir = If(Trim(imgDir) = "", dir, Path.GetFullPath(imgDir).TrimEnd(Path.DirectorySeparatorChar))
            Directory.CreateDirectory(imgDir)
            For n As Integer = 1 To Pages.Count
                Dim pg As Page = Pages(n - 1)
                Dim sb As New StringBuilder("<html><head><meta charset=""utf-8""><title>Page " & n & "</title></head><body>" & vbLf & _
                    "<div style=""position:relative;width:" & PageW & "px;height:" & PageH & "px"">" & vbLf)
                If pg.Img IsNot Nothing Then
                    Dim im As String = Path.Combine(imgDir, Path.GetFileNameWithoutExtension(fn) & "_img" & n & ".png")
                    pg.Img.Save(im, ImageFormat.Png)
                    sb.Append("<img src=""" & If(imgDir = dir, Path.GetFileName(im), New Uri(im).AbsoluteUri) & """ style=""position:absolute;left:" & Num(pg.ImgRect.X) & _
                        "px;top:" & Num(pg.ImgRect.Y) & "px;width:" & Num(pg.ImgRect.Width) & "px;height:" & Num(pg.ImgRect.Height) & "px"">" & vbLf)
                End If
                sb.Append("<svg width=""" & PageW & """ height=""" & PageH & """ style=""position:absolute;left:0;top:0"">" & vbLf)
                For Each op As DrawOp In pg.Ops.Where(Function(o) o.Kind > 0)
                    Dim st As String = " stroke=""" & Css(op.Fore) & """ stroke-width=""" & Num(op.PenWidth) & """/>" & vbLf
                    If op.Kind = 3 Then
                        sb.Append("<rect x=""" & Num(op.X) & """ y=""" & Num(op.Y) & """ width=""" & Num(op.X2 - op.X) & """ height=""" & Num(op.Y2 - op.Y) & _
                            """ rx=""" & Num(op.Corner) & """ fill=""" & If(op.Filled, Css(op.Fill), "none") & """" & st)
                    Else
                        sb.Append("<line x1=""" & Num(op.X) & """ y1=""" & Num(op.Y) & """ x2=""" & Num(op.X2) & """ y2=""" & Num(op.Y2) & """" & _
                            If(op.Kind = 2, " stroke-dasharray=""1,2""", "") & st)
                    End If
                Next
                sb.Append("</svg>" & vbLf)
                For Each op As DrawOp In pg.Ops.Where(Function(o) o.Kind = 0)
                    sb.Append("<div style=""position:absolute;white-space:pre;line-height:1.15;left:" & Num(op.X) & "px;top:" & Num(op.Y) & "px;font-family:'" & _
                        op.FontName & "';font-size:" & Num(op.Size * 100 / 72) & "px;color:" & Css(op.Fore) & _
                        If((op.Style And FontStyle.Bold) <> 0, ";font-weight:bold", "") & If((op.Style And FontStyle.Italic) <> 0, ";font-style:italic", "") & _
                        If((op.Style And FontStyle.Underline) <> 0, ";text-decoration:underline", "") & """>" & Esc(op.Text) & "</div>" & vbLf)
                Next
                File.WriteAllText(PageFile(fn, n), sb.Append("</div></body></html>" & vbLf).ToString())
            Next
        End Sub

        Private Function Render(ByVal pg As Page) As Bitmap
            Dim bmp As New Bitmap(CInt(PageW * Dpi / 100), CInt(PageH * Dpi / 100), PixelFormat.Format24bppRgb)
            Using g As System.Drawing.Graphics = Canvas(bmp)
                g.Clear(Color.White)
                If pg.Img IsNot Nothing Then g.DrawImage(pg.Img, pg.ImgRect)
                For Each op As DrawOp In pg.Ops
                    op.Draw(g, 1)
                Next
            End Using
            Return bmp
        End Function

        Private Sub WriteJpeg(ByVal fn As String)
            For n As Integer = 1 To Pages.Count
                Using bmp As Bitmap = Render(Pages(n - 1))
                    bmp.Save(PageFile(fn, n), ImageFormat.Jpeg)
                End Using
            Next
        End Sub

        Private Shared ReadOnly PdfFonts() As String = {"Helvetica", "Helvetica-Bold", "Helvetica-Oblique", "Helvetica-BoldOblique", _
            "Times-Roman", "Times-Bold", "Times-Italic", "Times-BoldItalic", "Courier", "Courier-Bold", "Courier-Oblique", "Courier-BoldOblique"}

        ' A PDF with the standard Type 1 fonts (WinAnsi text, so readers can extract it); a page's
        ' picture layer is a JPEG image under its drawing. Points are 0.72 of our units.
        Private Sub WritePdf(ByVal fn As String)
            Dim H As Single = PageH * 0.72F, objs As New List(Of Byte()), kids As String = "", fonts As String = ""
            objs.Add(Nothing)
            objs.Add(Nothing)
            For i As Integer = 0 To PdfFonts.Length - 1
                objs.Add(Ascii("<< /Type /Font /Subtype /Type1 /BaseFont /" & PdfFonts(i) & " /Encoding /WinAnsiEncoding >>"))
                fonts = fonts & " /F" & (i + 1) & " " & objs.Count & " 0 R"
            Next
            For Each pg As Page In Pages
                Dim c As New StringBuilder, xo As String = ""
                If pg.Img IsNot Nothing Then
                    Dim jpg() As Byte = Jpeg(pg.Img)
                    objs.Add(Ascii("<< /Type /XObject /Subtype /Image /Width " & pg.Img.Width & " /Height " & pg.Img.Height & _
                        " /ColorSpace /DeviceRGB /BitsPerComponent 8 /Filter /DCTDecode /Length " & jpg.Length & " >>" & vbLf & "stream" & vbLf) _
                        .Concat(jpg).Concat(Ascii(vbLf & "endstream")).ToArray())
                    xo = " /XObject << /Im1 " & objs.Count & " 0 R >>"
                    c.Append("q " & Num(pg.ImgRect.Width * 0.72F) & " 0 0 " & Num(pg.ImgRect.Height * 0.72F) & " " & Num(pg.ImgRect.X * 0.72F) & " " & _
                        Num(H - pg.ImgRect.Bottom * 0.72F) & " cm /Im1 Do Q" & vbLf)
                End If
                For Each op As DrawOp In pg.Ops
                    c.Append(PdfOp(op, H))
                Next
                Dim content() As Byte = Ascii(c.ToString())
                objs.Add(Ascii("<< /Length " & content.Length & " >>" & vbLf & "stream" & vbLf).Concat(content).Concat(Ascii("endstream")).ToArray())
                objs.Add(Ascii("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " & Num(PageW * 0.72F) & " " & Num(H) & "] /Resources << /Font <<" & fonts & " >>" & _
                    xo & " >> /Contents " & objs.Count & " 0 R >>"))
                kids = kids & objs.Count & " 0 R "
            Next
            objs(0) = Ascii("<< /Type /Catalog /Pages 2 0 R >>")
            objs(1) = Ascii("<< /Type /Pages /Kids [" & kids & "] /Count " & Pages.Count & " >>")
            Using s As New MemoryStream
                Dim xref As String = "xref" & vbLf & "0 " & (objs.Count + 1) & vbLf & "0000000000 65535 f " & vbLf
                s.Write(Ascii("%PDF-1.4" & vbLf), 0, 9)
                For i As Integer = 0 To objs.Count - 1
                    xref = xref & s.Position.ToString("D10") & " 00000 n " & vbLf
                    Dim b() As Byte = Ascii((i + 1) & " 0 obj" & vbLf).Concat(objs(i)).Concat(Ascii(vbLf & "endobj" & vbLf)).ToArray()
                    s.Write(b, 0, b.Length)
                Next
                Dim t() As Byte = Ascii(xref & "trailer << /Size " & (objs.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & s.Position & vbLf & "%%EOF" & vbLf)
                s.Write(t, 0, t.Length)
                File.WriteAllBytes(fn, s.ToArray())
            End Using
        End Sub

        Private Shared Function Ascii(ByVal s As String) As Byte()
            Return Encoding.ASCII.GetBytes(s)
        End Function

        Private Shared Function Jpeg(ByVal img As Bitmap) As Byte()
            Using flat As New Bitmap(img.Width, img.Height, PixelFormat.Format24bppRgb), ms As New MemoryStream
                Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(flat)
                    g.Clear(Color.White)
                    g.DrawImage(img, New Rectangle(0, 0, img.Width, img.Height))
                End Using
                flat.Save(ms, ImageFormat.Jpeg)
                Return ms.ToArray()
            End Using
        End Function

        ' Text in WinAnsi with ( ) \ and non-ASCII bytes escaped.
        Private Shared Function PdfString(ByVal t As String) As String
            Dim sb As New StringBuilder("(")
            For Each b As Byte In Encoding.GetEncoding(1252).GetBytes(t)
                If b = 40 Or b = 41 Or b = 92 Then
                    sb.Append("\" & ChrW(b))
                ElseIf b < 32 Or b > 126 Then
                    sb.Append("\" & Convert.ToString(b, 8).PadLeft(3, "0"c))
                Else
                    sb.Append(ChrW(b))
                End If
            Next
            Return sb.Append(")").ToString()
        End Function

        Private Shared Function PdfOp(ByVal op As DrawOp, ByVal H As Single) As String
            Dim rgb As String = Num(op.Fore.R / 255.0F) & " " & Num(op.Fore.G / 255.0F) & " " & Num(op.Fore.B / 255.0F)
            If op.Kind = 0 Then
                Dim f As Integer = 0, nm As String = op.FontName.ToLower()
                If nm.Contains("times") Or (nm.Contains("serif") And Not nm.Contains("sans")) Then f = 4
                If nm.Contains("courier") Or nm.Contains("mono") Then f = 8
                If (op.Style And FontStyle.Bold) <> 0 Then f = f + 1
                If (op.Style And FontStyle.Italic) <> 0 Then f = f + 2
                Dim x As Single = op.X * 0.72F, y As Single = H - op.Y * 0.72F - op.Size * op.Asc
                Dim s As String = "BT /F" & (f + 1) & " " & Num(op.Size) & " Tf " & rgb & " rg " & Num(x) & " " & Num(y) & " Td " & PdfString(op.Text) & " Tj ET" & vbLf
                If (op.Style And FontStyle.Underline) <> 0 Then
                    s = s & Num(op.Size / 20) & " w " & rgb & " RG [] 0 d " & Num(x) & " " & Num(y - op.Size / 10) & " m " & _
                        Num(x + op.W * 0.72F) & " " & Num(y - op.Size / 10) & " l S" & vbLf
                End If
                Return s
            End If
            Dim L As Single = op.X * 0.72F, T As Single = H - op.Y * 0.72F, R As Single = op.X2 * 0.72F, B As Single = H - op.Y2 * 0.72F
            Dim d As String = Num(op.PenWidth * 0.72F) & " w " & rgb & " RG " & If(op.Kind = 2, "[1 2] 0 d ", "[] 0 d ")
            If op.Kind < 3 Then Return d & Num(L) & " " & Num(T) & " m " & Num(R) & " " & Num(B) & " l S" & vbLf
            ' a box with corners of radius c drawn as Bezier quarter circles
            Dim c As Single = op.Corner * 0.72F, k As Single = c * 0.4477F
            If op.Filled Then d = d & Num(op.Fill.R / 255.0F) & " " & Num(op.Fill.G / 255.0F) & " " & Num(op.Fill.B / 255.0F) & " rg "
            Return d & P(L + c, B) & "m " & P(R - c, B) & "l " & P(R - k, B) & P(R, B + k) & P(R, B + c) & "c " & P(R, T - c) & "l " & _
                P(R, T - k) & P(R - k, T) & P(R - c, T) & "c " & P(L + c, T) & "l " & P(L + k, T) & P(L, T - k) & P(L, T - c) & "c " & _
                P(L, B + c) & "l " & P(L, B + k) & P(L + k, B) & P(L + c, B) & "c h " & If(op.Filled, "B", "S") & vbLf
        End Function

        Private Shared Function P(ByVal x As Single, ByVal y As Single) As String
            Return Num(x) & " " & Num(y) & " "
        End Function
    End Class
End Namespace
