''' <summary>
''' Builds the HTML body of an e-mailed order. HTMLMake collects tables and lines into one
''' document, read back from HTML.
''' </summary>
Public Class HTMLProducer

    Public Enum HTMLTableBorderStyle
        None
        Solid
    End Enum

    Public Enum HTMLColumnAlignment
        Left
        Center
        Right
    End Enum

    Public Enum HTMLFontStyle
        Normal
        Strong
    End Enum

    Public Class HTMLMake
        Public Property FontSize As Integer = 2
        Public Property FontName As String = ""

        Private body As New System.Text.StringBuilder
        ' The table being built. It is written out at EndTable, so widths and alignments set
        ' after the captions (as the item table does) still apply to every row.
        Private tBorder As HTMLTableBorderStyle
        Private tWidths() As Integer
        Private tAligns() As HTMLColumnAlignment
        Private tCaptions() As String
        Private tRows As New List(Of String())
        Private tFont As String
        Private tSize As Integer

        Public Sub StartTable(ByVal borderStyle As HTMLTableBorderStyle)
            tBorder = borderStyle
            tWidths = Nothing
            tAligns = Nothing
            tCaptions = Nothing
            tRows.Clear()
            tFont = FontName
            tSize = FontSize
        End Sub

        Public Sub ColumnHeaderWidths(ByVal widths() As Integer)
            tWidths = widths
        End Sub

        Public Sub ColumnHeaderAlignments(ByVal aligns() As HTMLColumnAlignment)
            tAligns = aligns
        End Sub

        Public Sub TableHeaderCaptions(ByVal captions() As String)
            tCaptions = captions
        End Sub

        Public Sub TableAddInlineRow(ByVal cells() As String)
            tRows.Add(cells)
        End Sub

        Public Sub EndTable()
            If tBorder = HTMLTableBorderStyle.Solid Then
                body.Append("<table width=""100%"" border=""1"" cellspacing=""0"" cellpadding=""2"" style=""border-collapse:collapse"">")
            Else
                body.Append("<table width=""100%"" border=""0"" cellspacing=""0"" cellpadding=""2"">")
            End If
            body.AppendLine()
            If tCaptions IsNot Nothing Then AddRow(tCaptions, "th")
            For Each r As String() In tRows
                AddRow(r, "td")
            Next
            body.AppendLine("</table>")
            tRows.Clear()
        End Sub

        Private Sub AddRow(ByVal cells() As String, ByVal tag As String)
            body.Append("<tr>")
            For c As Integer = 0 To cells.Length - 1
                body.Append("<" & tag)
                If tWidths IsNot Nothing AndAlso c < tWidths.Length AndAlso tWidths(c) > 0 Then body.Append(" width=""" & tWidths(c) & "%""")
                Dim al As HTMLColumnAlignment = HTMLColumnAlignment.Left
                If tAligns IsNot Nothing AndAlso c < tAligns.Length Then al = tAligns(c)
                body.Append(" align=""" & LCase(al.ToString) & """>")
                body.Append(FontText(cells(c) & "", tFont, tSize))
                body.Append("</" & tag & ">")
            Next
            body.AppendLine("</tr>")
        End Sub

        ''' <summary>An img tag. Its size is the letterhead picture's, HEAD0(0), which the callers set just before.</summary>
        Public Function HTMLImageLink(ByVal imagePath As String) As String
            HTMLImageLink = "<img src=""" & imagePath & """"
            If Val(HEAD0(0).width0) > 0 Then HTMLImageLink &= " width=""" & Val(HEAD0(0).width0) & """"
            If Val(HEAD0(0).height0) > 0 Then HTMLImageLink &= " height=""" & Val(HEAD0(0).height0) & """"
            HTMLImageLink &= " alt="""">"
        End Function

        ''' <summary>Text in its own font. A blank font name or a size of 0 keeps the surrounding one.</summary>
        Public Function HTMLSpecialFontString(ByVal text As String, ByVal fName As String, ByVal fSize As Integer, ByVal style As HTMLFontStyle) As String
            ' Callers may open a <font color> inside the text; it is closed here.
            Dim opened As Integer = (text.Length - text.ToLower.Replace("<font", "").Length) \ 5
            Dim closed As Integer = (text.Length - text.ToLower.Replace("</font", "").Length) \ 6
            If opened > closed Then text &= Replace(Space(opened - closed), " ", "</font>")
            If style = HTMLFontStyle.Strong Then text = "<strong>" & text & "</strong>"
            Return FontText(text, fName, fSize)
        End Function

        Private Function FontText(ByVal text As String, ByVal fName As String, ByVal fSize As Integer) As String
            If Trim(fName) = "" And fSize = 0 Then Return text
            FontText = "<font"
            If Trim(fName) <> "" Then FontText &= " face=""" & Trim(fName) & """"
            If fSize > 0 Then FontText &= " size=""" & fSize & """"
            FontText &= ">" & text & "</font>"
        End Function

        ''' <summary>An empty line in the current font size.</summary>
        Public Sub WriteSpace()
            body.AppendLine(FontText("&nbsp;", "", FontSize) & "<br>")
        End Sub

        Public Sub WriteLine(ByVal text As String)
            body.AppendLine(FontText(text, FontName, FontSize) & "<br>")
        End Sub

        Public ReadOnly Property HTML() As String
            Get
                Return "<html><head><meta charset=""utf-8""></head><body>" & vbCrLf & body.ToString() & "</body></html>"
            End Get
        End Property
    End Class
End Class
