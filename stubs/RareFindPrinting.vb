' Stands in for the RareFind DigitalDocumentCreation export library (third-party, not available):
' its Printing module. Units are those of a printer page, hundredths of an inch; font sizes are points.
' e is a PrintPageEventArgs (drawn at once) or a PrintGraphicsWrapper (recorded for the exporter).
Namespace RareFind.DigitalDocumentCreation
    Public Module Printing
        Public PFontName As String = "Arial"
        Public PFontSize As Single = 10
        Public PFontBold As Boolean
        Public PFontItalic As Boolean
        Public PFontUnderline As Boolean
        Public PForeColor As Color = Color.Black
        Public PFillColor As Color = Color.White
        Public PDrawWidth As Single = 1
        ' The page shift the caller sets from its alignment setting, added to every x and y drawn here.
        Public alinex, aliney As Double

        Friend Fmt As StringFormat = MakeFormat()

        Public Class PrintGraphicsWrapper
            Friend Export As Global.RareFind.DigitalDocumentCreation.Graphics

            Public Sub New(ByVal graphicsExport As Global.RareFind.DigitalDocumentCreation.Graphics)
                Export = graphicsExport
            End Sub

            ' The exporter's current page, as PrintPageEventArgs.Graphics; what is drawn on it
            ' directly (the logo) goes into the page's picture layer.
            Public ReadOnly Property Graphics() As System.Drawing.Graphics
                Get
                    Return Export.PageGraphics
                End Get
            End Property
        End Class

        Private Function MakeFormat() As StringFormat
            Dim f As StringFormat = CType(StringFormat.GenericTypographic.Clone(), StringFormat)
            f.FormatFlags = f.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
            Return f
        End Function

        Private Function PStyle() As FontStyle
            Dim s As FontStyle = FontStyle.Regular
            If PFontBold Then s = s Or FontStyle.Bold
            If PFontItalic Then s = s Or FontStyle.Italic
            If PFontUnderline Then s = s Or FontStyle.Underline
            Return s
        End Function

        ' A text run at x (left edge) or ending at x, measured on g.
        Friend Function TextOp(ByVal g As System.Drawing.Graphics, ByVal text As String, ByVal x As Single, ByVal y As Single, ByVal left As Boolean, _
                               ByVal name As String, ByVal size As Single, ByVal style As FontStyle, ByVal fore As Color) As DrawOp
            Dim op As New DrawOp
            op.Kind = 0 : op.Text = text & "" : op.FontName = name : op.Size = size : op.Style = style : op.Fore = fore
            Using f As New Font(name, size, style, GraphicsUnit.Point)
                op.W = g.MeasureString(op.Text, f, New PointF(0, 0), Fmt).Width
                op.Asc = CSng(f.FontFamily.GetCellAscent(style) / f.FontFamily.GetEmHeight(style))
            End Using
            op.X = If(left, x, x - op.W)
            op.Y = y
            Return op
        End Function

        Private Sub Put(ByVal e As Object, ByVal op As DrawOp)
            op.X += alinex : op.Y += aliney : op.X2 += alinex : op.Y2 += aliney
            If TypeOf e Is PrintGraphicsWrapper Then
                CType(e, PrintGraphicsWrapper).Export.Add(op)
            Else
                Dim g As System.Drawing.Graphics = e.Graphics
                If Type.GetType("Mono.Runtime") Is Nothing OrElse Not g.VisibleClipBounds.IsEmpty Then
                    op.Draw(g, 1)
                    Return
                End If
                ' A Mono printer page (its clip reads empty) draws text given in hundredths of an
                ' inch 100/72 too far out and too large, so draw there in points.
                Dim st As Drawing2D.GraphicsState = g.Save()
                g.PageUnit = GraphicsUnit.Point
                op.Draw(g, 0.72F)
                g.Restore(st)
            End If
        End Sub

        ' left False: the text ends at x (right-aligned); True: it starts at x.
        Public Sub PrintText(ByVal e As Object, ByVal text As String, ByVal x As Single, ByVal y As Single, Optional ByVal left As Boolean = False)
            Put(e, TextOp(e.Graphics, text, x, y, left, PFontName, PFontSize, PStyle(), PForeColor))
        End Sub

        Public Function TextWidth(ByVal e As Object, ByVal text As String) As Single
            Return TextOp(e.Graphics, text, 0, 0, True, PFontName, PFontSize, PStyle(), PForeColor).W
        End Function

        Private Function LineOp(ByVal kind As Integer, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single) As DrawOp
            Dim op As New DrawOp
            op.Kind = kind : op.X = x1 : op.Y = y1 : op.X2 = x2 : op.Y2 = y2 : op.PenWidth = PDrawWidth : op.Fore = PForeColor
            Return op
        End Function

        Public Sub PrintLine(ByVal e As Object, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
            Put(e, LineOp(1, x1, y1, x2, y2))
        End Sub

        Public Sub PrintdotLine(ByVal e As Object, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
            Put(e, LineOp(2, x1, y1, x2, y2))
        End Sub

        ' fill other than 0 fills with PFillColor; corner is the radius of rounded corners.
        Public Sub PrintRectangle(ByVal e As Object, ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single, ByVal fill As Single, ByVal corner As Single)
            Dim op As DrawOp = LineOp(3, x, y, x + w, y + h)
            op.Filled = (fill <> 0) : op.Fill = PFillColor : op.Corner = corner
            Put(e, op)
        End Sub

        ' Wraps text at spaces to width, at most maxLines lines lineHeight apart from y; lines
        ' after the first start at nextLineX (0 = at x) and keep the same right edge. y moves
        ' down one lineHeight for each line printed.
        Public Sub TextLongprint(ByVal e As Object, ByVal text As String, ByVal width As Single, ByVal x As Single, ByRef y As Single, _
                                 ByVal maxLines As Integer, ByVal lineHeight As Single, ByVal nextLineX As Single)
            Dim line As String = "", lx As Single = x, lw As Single = width, n As Integer = 0
            For Each word As String In Trim(text & "").Split(" "c)
                Dim t As String = If(line = "", word, line & " " & word)
                If line <> "" And TextWidth(e, t) > lw Then
                    PrintText(e, line, lx, y, True)
                    y = y + lineHeight
                    n = n + 1
                    If n >= maxLines Then Exit Sub
                    If nextLineX > 0 Then lx = nextLineX : lw = x + width - nextLineX
                    line = word
                Else
                    line = t
                End If
            Next
            PrintText(e, line, lx, y, True)
            y = y + lineHeight
        End Sub

        ' Shows the print dialog for doc with the paper and copies set; returns the copies
        ' chosen (the caller prints each copy itself) or 0 when cancelled.
        Public Function PrinterSetup(ByVal doc As System.Drawing.Printing.PrintDocument, ByVal showDialog As Boolean, ByVal landscape As Boolean, _
                                     ByVal paper As System.Drawing.Printing.PaperKind, ByVal copies As Integer) As Integer
            ' Mono lists A4 as a Custom size named "A4".
            For Each ps As System.Drawing.Printing.PaperSize In doc.PrinterSettings.PaperSizes
                If ps.Kind = paper Or ps.PaperName = paper.ToString() Then doc.DefaultPageSettings.PaperSize = ps : Exit For
            Next
            doc.DefaultPageSettings.Landscape = landscape
            If copies < 1 Then copies = 1
            If Not showDialog Then Return copies
            Using d As New PrintDialog
                d.Document = doc
                d.PrinterSettings.Copies = CShort(copies)
                If d.ShowDialog() <> DialogResult.OK Then Return 0
                copies = d.PrinterSettings.Copies
                doc.PrinterSettings.Copies = 1
            End Using
            Return copies
        End Function
    End Module

    ' One drawing call: 0 text, 1 line, 2 dotted line, 3 rectangle (X,Y to X2,Y2).
    Friend Class DrawOp
        Public Kind As Integer
        Public X, Y, X2, Y2, W, Asc, Size, PenWidth, Corner As Single
        Public Text, FontName As String
        Public Style As FontStyle
        Public Fore, Fill As Color
        Public Filled As Boolean

        ' k turns our units into g's; below 1 g is in points and fonts are sized in its world units.
        Friend Sub Draw(ByVal g As System.Drawing.Graphics, ByVal k As Single)
            If Kind = 0 Then
                Using f As New Font(FontName, Size, Style, If(k = 1, GraphicsUnit.Point, GraphicsUnit.World)), b As New SolidBrush(Fore)
                    g.DrawString(Text, f, b, X * k, Y * k, Printing.Fmt)
                End Using
                Return
            End If
            Using p As New Pen(Fore, PenWidth * k)
                If Kind = 2 Then p.DashStyle = Drawing2D.DashStyle.Dot
                If Kind < 3 Then
                    g.DrawLine(p, X * k, Y * k, X2 * k, Y2 * k)
                    Return
                End If
                Using path As New Drawing2D.GraphicsPath
                    Dim r As RectangleF = RectangleF.FromLTRB(X * k, Y * k, X2 * k, Y2 * k), d As Single = Corner * 2 * k
                    If d > 0 Then
                        path.AddArc(r.X, r.Y, d, d, 180, 90)
                        path.AddArc(r.Right - d, r.Y, d, d, 270, 90)
                        path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
                        path.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
                        path.CloseFigure()
                    Else
                        path.AddRectangle(r)
                    End If
                    If Filled Then
                        Using b As New SolidBrush(Fill)
                            g.FillPath(b, path)
                        End Using
                    End If
                    g.DrawPath(p, path)
                End Using
            End Using
        End Sub
    End Class
End Namespace
