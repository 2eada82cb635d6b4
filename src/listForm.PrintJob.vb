' Prints, previews and exports the list form's documents. printtype shows a modal utility dialog
' that sets K, then prints copies, runs printer setup, opens a preview, prints conditions or
' exports to a file. Before any output starts, it resets the shared page counters and running
' totals. Printed and exported output both go through the same page routines, chosen by doctype.
' PrintDocument1_PrintPage calls them with print event arguments, and the export loop calls them
' with a wrapper around a document-creation Graphics object. Both stop once pageNum is 0, which
' printlist sets on its last page.
Option Strict Off
Option Explicit On
Imports System.IO.File
Imports system.AppDomain
Imports system.console
Imports system.IO
Imports System.Drawing.Printing
Imports RareFind.DigitalDocumentCreation


Partial Public Class listForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' utilform is shown modally and sets K, P or I, which are read after ShowDialog returns; the
    ''' Again label lets printer setup return to the same dialog.
    ''' </summary>
    Public Sub printtype()

Again:

        ' K is cleared first so that closing the dialog without a choice leaves 0 and exits.
        K = 0
        P = 0
        emailType = 0
        ' The list layout (4) offers conditions printing instead of the view and bin buttons, and
        ' layouts below 4 make those buttons visible again in case an earlier list call hid them.
        If doctype = 4 Then
            utilform.viewbut.Visible = False
            utilform.condPrintbut.Visible = True
            utilform.binBut.Visible = False
            utilform.binViewBut.Visible = False
        End If

        If doctype < 4 Then
            utilform.viewbut.Visible = True
            utilform.binBut.Visible = True
            utilform.binViewBut.Visible = True

        End If
        If doctype = 6 Then
            utilform.viewbut.Visible = True

        End If
        If doctype = 7 Then
            utilform.viewbut.Visible = True

        End If

        utilform.PrintPanel.Visible = True
        utilform.Width = 239
        utilform.ShowDialog()
        Me.BringToFront()

        If K = 0 Then Exit Sub
        If K = 1 Then
            Me.Cursor = Cursors.WaitCursor
            ' The configured margins are scaled by 3.935; a left alignment of "10" gives alinex
            ' 39.35, and a non-numeric value gives 0 through Val.
            alinex = Val(CompSetup0.LEFTaline0) * 3.935
            aliney = Val(CompSetup0.TOPaline0) * 3.935
            If doctype < 4 And doctype > -1 Then
                ' printToT starts at 6, the value MsgBox returns for Yes, so prices are shown
                ' unless the question is asked and answered No; it is asked when setup asks for
                ' amounts and P is 0, or when the status is Q.
                printToT = 6
                If (CompSetup0.OAskAmounts0 = "1" And P = 0) Or (IvTopRec0.Stat0 = "Q") Then printToT = MsgBox("Do you wish to show item Prices on Order?" & Chr(13) & Chr(13) & "Note this message can be turned off in setup", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Print Order")
            End If

            ' Each copy is its own print job, so the page number, J and the totals are reset
            ' before each Print, which raises PrintPage until HasMorePages is False.
            For start = 1 To copys
                J = 0
                I = 0
                pageNum = 1
                temptot = 0
                tot = 0
                subtot = 0
                Gtot = 0

                PrintDocument1.Print()

            Next start
            start = 0
        End If


        If K = 2 Then
            Me.Cursor = Cursors.WaitCursor
            ' The count PrinterSetup returns becomes the copy count, and control goes back to
            ' Again so the user still picks print, view or export.
            copys = PrinterSetup(PrintDocument1, True, False, PaperKind.A4, copys)
            Me.Cursor = Cursors.Default
            GoTo Again
        End If

        If K = 4 Then
            Me.Cursor = Cursors.WaitCursor
            J = 0
            I = 0
            pageNum = 1
            temptot = 0
            tot = 0
            subtot = 0
            Gtot = 0
            alinex = Val(CompSetup0.LEFTaline0) * 3.935
            aliney = Val(CompSetup0.TOPaline0) * 3.935
            If doctype < 4 And doctype > -1 Then
                printToT = 6
                If CompSetup0.OAskAmounts0 = "1" Or IvTopRec0.Stat0 = "Q" Then printToT = MsgBox("Do you wish to show item Prices on Order?" & Chr(13) & Chr(13) & "Note this message can be turned off in setup", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Print Order")
            End If

            ' viewtype carries the current layout to the preview form, which starts from the
            ' counters reset above.
            viewtype = doctype

            viewform.ShowDialog()
            Me.BringToFront()
        End If
        If K = 5 Then
            Me.Cursor = Cursors.WaitCursor
            J = 0
            I = 0
            pageNum = 1
            payoptPrn = 0
            ' payoptPrn is cleared first so only a Yes in this run sets it to 1.
            If MsgBox("Do you wish to Print Payment Details as well as Conditions of Sales.", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Print Conditions") = MsgBoxResult.Yes Then payoptPrn = 1
            alinex = Val(CompSetup0.LEFTaline0) * 3.935
            aliney = Val(CompSetup0.TOPaline0) * 3.935
            ' Conditions printing switches doctype to 6, and it is not restored afterwards.
            doctype = 6
            ' Here the value PrinterSetup returns is the number of print jobs; a result of 0 ends
            ' without printing.
            pag = PrinterSetup(PrintDocument1, True, False, PaperKind.A4, copys)
            If pag = 0 Then
                Me.Cursor = Cursors.Default
                Exit Sub

            End If
            For start = 1 To pag
                J = 0
                I = 0
                pageNum = 1
                PrintDocument1.Print()
            Next start
            ' copys is cleared, so a later plain print loop runs no copies until setup sets it
            ' again.
            copys = 0
            start = 0
        End If
        If K = 6 Then
            Me.Cursor = Cursors.WaitCursor
            payoptPrn = 0
            If MsgBox("Do you wish to Print Payment Details as well as Conditions of Sales.", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Print Conditions") = MsgBoxResult.Yes Then payoptPrn = 1
            alinex = Val(CompSetup0.LEFTaline0) * 3.935
            aliney = Val(CompSetup0.TOPaline0) * 3.935
            doctype = 6
            ' K = 6 makes the same conditions settings as K = 5 but continues as an export by
            ' setting K to 3.
            K = 3
        End If
        ' Every choice except export ends at label 1, which restores the default cursor.
        If K <> 3 Then GoTo 1

        If doctype = 4 Then
            ' P ends as 1 for a condensed export and 0 otherwise; printlist leaves out its second
            ' header row when P is 1.
            P = MsgBox("Do you wish to Export condensed", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "EXPORT ")
            If P = MsgBoxResult.Yes Then P = 1 Else P = 0
        End If
        I = 0
        utilform.formatPanel.Visible = True
        utilform.Width = 239
        utilform.ShowDialog()
        Me.BringToFront()
        If I = 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' The working directory is captured here so it can be restored just before drawing starts.
        Dim PrevFile As String = CurDir() & "\"
        Dim oGRAPHICS As New RareFind.DigitalDocumentCreation.Graphics
        ' The page routines take their target as Object, so passing this wrapper instead of print
        ' event arguments sends their drawing into the export document.
        Dim MyExpPrtWrapper As New Printing.PrintGraphicsWrapper(oGRAPHICS)
        oGRAPHICS.LicenseKey = "YOUR-LICENSE-KEY"
        If I = 1 Then oGRAPHICS.SelectedFormat = RareFind.DigitalDocumentCreation.DocumentFormats.TXT
        If I = 2 Then oGRAPHICS.SelectedFormat = RareFind.DigitalDocumentCreation.DocumentFormats.HTML
        If I = 3 Then oGRAPHICS.SelectedFormat = RareFind.DigitalDocumentCreation.DocumentFormats.JPEG
        If I = 4 Then oGRAPHICS.SelectedFormat = RareFind.DigitalDocumentCreation.DocumentFormats.XLS
        If I = 5 Then oGRAPHICS.SelectedFormat = RareFind.DigitalDocumentCreation.DocumentFormats.PDF

        oGRAPHICS.SilentMode = False
        oGRAPHICS.ShowPropertiesDialog = True

        ' From here on, a run-time error moves on to the next statement, so a failed Kill or
        ' property setting does not stop the export.
        On Error Resume Next
        ' Yes deletes every file in this computer's export folder, which is the folder all the
        ' file names below point into.
        If MsgBox("It is recommended to clear all old export files before doing a new Export" & vbCr & vbCr & "Press Yes to Clear Files", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Export") = MsgBoxResult.Yes Then Kill(NetPath & "documents\computer" & computer & "\*.*")
        oGRAPHICS.DOCProperties.Save.FileName = NetPath & "documents\computer" & computer & "\page.DOC"
        oGRAPHICS.DOCProperties.Save.ViewCreatedFile = False
        oGRAPHICS.DOCProperties.Save.OpenFolder = True
        oGRAPHICS.DOCProperties.Save.CreateNewFolder = False

        oGRAPHICS.HTMLProperties.Save.FileName = NetPath & "documents\computer" & computer & "\page.HTM"
        oGRAPHICS.HTMLProperties.Save.ViewCreatedFile = False
        oGRAPHICS.HTMLProperties.Save.OpenFolder = True
        oGRAPHICS.HTMLProperties.Save.CreateNewFolder = False
        oGRAPHICS.HTMLProperties.ImageFolder = NetPath & "documents\computer" & computer & "\"
        ' HTML output is written one page per file, with its images in the same folder.
        oGRAPHICS.HTMLProperties.Pages.AllPagesInSingleFile = False
        oGRAPHICS.HTMLProperties.Pages.PageEndLines = True
        oGRAPHICS.HTMLProperties.StyleSheet.SaveStylesInCSSFile = False
        oGRAPHICS.HTMLProperties.Navigator.ShowNavigator = False

        oGRAPHICS.ImageProperties.Save.FileName = NetPath & "documents\computer" & computer & "\page.JPG"
        oGRAPHICS.ImageProperties.Save.ViewCreatedFile = False
        oGRAPHICS.ImageProperties.Save.OpenFolder = True
        oGRAPHICS.ImageProperties.Save.CreateNewFolder = False

        oGRAPHICS.PDFProperties.Save.FileName = NetPath & "documents\computer" & computer & "\Page.PDF"
        oGRAPHICS.PDFProperties.Save.ViewCreatedFile = False
        oGRAPHICS.PDFProperties.Save.OpenFolder = True
        oGRAPHICS.PDFProperties.Save.CreateNewFolder = False

        oGRAPHICS.ExcelProperties.Save.FileName = NetPath & "documents\computer" & computer & "\page.XLS"
        oGRAPHICS.ExcelProperties.Save.ViewCreatedFile = False
        oGRAPHICS.ExcelProperties.Save.OpenFolder = True
        oGRAPHICS.ExcelProperties.Save.CreateNewFolder = False
        ' Counters and totals are reset as they are for printing, because the export draws through
        ' the same page routines.
        J = 0
        I = 0
        pageNum = 1
        temptot = 0
        tot = 0
        subtot = 0
        Gtot = 0
        alinex = Val(CompSetup0.LEFTaline0) * 3.935
        aliney = Val(CompSetup0.TOPaline0) * 3.935
        ' The document and its first page are opened before the loop; each further page is opened
        ' only when the routine left pageNum above 0.
        oGRAPHICS.BeginDoc()
        oGRAPHICS.BeginPage()
        If doctype < 4 And doctype > -1 Then
            printToT = 6
            If CompSetup0.OAskAmounts0 = "1" Or IvTopRec0.Stat0 = "Q" Then printToT = MsgBox("Do you wish to show item Prices on Order?" & Chr(13) & Chr(13) & "Note this message can be turned off in setup", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Print Order")
        End If

        ChDir(PrevFile)
        ' exportboxs is 1 only while the export pages are drawn and goes back to 0 after EndDoc.
        exportboxs = 1

        ' A nonzero pageNum converts to True, so the loop runs until a page routine or the layout
        ' check sets it to 0.
        While pageNum
            If doctype = 0 Then PrintSTDformData(MyExpPrtWrapper)
            If doctype = 1 Then PrintcutformData(MyExpPrtWrapper)
            If doctype = 2 Then PrintsmallformData(MyExpPrtWrapper)
            If doctype = 3 Then PrintlongformData(MyExpPrtWrapper)
            If doctype = 4 Then printlist(MyExpPrtWrapper)
            If doctype = 7 Then PrintTotalspage(MyExpPrtWrapper)
            ' No page routine draws conditions (6) or a layout numbered 5, 8 or 9, so their page is the last.
            If doctype = 5 Or doctype = 6 Or doctype > 7 Then pageNum = 0
            If pageNum > 0 Then
                oGRAPHICS.EndPage()
                oGRAPHICS.BeginPage()
            End If

        End While

        Me.Focus()

        ' This closes the page left open by the loop's last pass before the document ends.
        oGRAPHICS.EndPage()
        oGRAPHICS.EndDoc()
        exportboxs = 0


1:      Me.Cursor = Cursors.Default
        Exit Sub



    End Sub

    ''' <summary>
    ''' Print raises this event for each page and raises it again while HasMorePages is True.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
               Handles PrintDocument1.PrintPage
        ' For order layouts with a positive numeric fax number, the trimmed number plus a space
        ' goes on the clipboard on every page.
        If doctype < 4 And Val(IvTopRec0.fax0) > 0 Then
            Clipboard.Clear()
            Clipboard.SetText(Trim(IvTopRec0.fax0) & " ")

        End If
        If doctype = 0 Then PrintSTDformData(e)
        If doctype = 1 Then PrintcutformData(e)
        If doctype = 2 Then PrintsmallformData(e)
        If doctype = 3 Then PrintlongformData(e)
        If doctype = 4 Then printlist(e)
        If doctype = 7 Then PrintTotalspage(e)
        ' No page routine draws conditions (6) or a layout numbered 5, 8 or 9, so their page is the last.
        If doctype = 5 Or doctype = 6 Or doctype > 7 Then pageNum = 0
        ' HasMorePages follows pageNum, so a routine that leaves it above 0 gets another call.
        If pageNum = 0 Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If
        Me.Focus()
    End Sub
    ''' <summary>
    ''' Draws the header: a 720 by 48 box shifted right by w, the caption centred on w + 390, the
    ''' first heading text at lower left, the long date at 735 + w and the page number at upper
    ''' left.
    ''' </summary>
    Public Sub PrintTopBox(ByVal e As Object, ByVal captions As String, ByVal w As Integer)
        PDrawWidth = 1 / 2
        PForeColor = Color.Black
        PFillColor = Color.DarkGray

        PrintRectangle(e, 25 + w, 10, 720, 48, 0, 5)

        PFontName = "times new roman"
        PFontUnderline = False

        PForeColor = Color.Black
        PFontItalic = False
        PFontSize = 16
        PFontBold = True

        ' Half the measured width is subtracted to centre the caption; a caption 200 wide with w =
        ' 0 starts at 390 - 100 = 290.
        Dim i As Integer = TextWidth(e, captions)
        PrintText(e, captions, CInt(w + 390 - i / 2), 18, True)
        PFontSize = 8
        PFontBold = False

        Dim dd As String = Trim(HEAD0(1).textdata0)
        PrintText(e, dd, 35 + w, 42, True)

        dd = Format(Now(), "Long Date")
        PrintText(e, dd, 735 + w, 42, False)

        ' Str puts a leading space before positive numbers, so page 2 reads "PAGE 2".
        dd = "PAGE" & Str(pageNum)
        PrintText(e, dd, 35 + w, 11, True)
    End Sub
    ''' <summary>
    ''' Draws one page of the order list per call. J, the 1-based index of the next entry, and
    ''' pageNum are shared fields, so the next call carries on from here; callers reset J to 0,
    ''' which becomes 1 here.
    ''' </summary>
    Public Sub printlist(ByVal e As Object)

        If J = 0 Then J = 1
        ' Any error goes to L1, which reports the entry and the error and sets pageNum to 0 so the
        ' page loop stops.
        On Error GoTo L1

        Rub = toplabel.Text
        ' CNT = 6 is the selected-entries mode: the title gets a prefix, only selected Listall
        ' rows print, and the sublist totals are used.
        If CNT = 6 Then Rub = "Selected " & Rub
        PrintTopBox(e, Rub, 0)
        PFontSize = 10
        PFontBold = True
        PFontItalic = True
        Dim y As Integer
        Dim i As Integer = 5
        Dim y2 As Integer = 70
        Dim dd As String = "Order"
        PrintText(e, dd, 10, y2, True)

        dd = "Supp."
        PrintText(e, dd, 50, y2, True)

        dd = "Stat."
        PrintText(e, dd, 90, y2, True)


        dd = "Term"
        PrintText(e, dd, 125, y2, True)

        dd = "Issued"
        PrintText(e, dd, 165, y2, True)

        dd = "PS"
        PrintText(e, dd, 212, y2, True)


        dd = "Name "
        PrintText(e, dd, 290, y2, True)

        dd = "  Pending"
        PrintText(e, dd, 415, y2, True)

        dd = "Job No."
        PrintText(e, dd, 490, y2, True)

        dd = "Phone"
        PrintText(e, dd, 620, y2, True)

        dd = "Totals"
        PrintText(e, dd, 710, y2, True)

        ' When P is 0 (not condensed), a second header row for Created, Contact and Mobile is
        ' added.
        If P = 0 Then
            y2 = y2 + 12
            dd = "Created"
            PrintText(e, dd, 160, y2, True)
            dd = "Contact"
            PrintText(e, dd, 290, y2, True)

            dd = "Mobile"
            PrintText(e, dd, 620, y2, True)

        End If
        y2 = y2 + 20

        PDrawWidth = 1.5

        ' y keeps the top rule's position, so the column lines drawn at L0 run from it down to y2.
        y = y2
        PrintLine(e, 0, y2, 765, y2)
        PDrawWidth = 1
        PFontName = "Arial"
        PFontSize = 8
        PFontBold = False
        PFontItalic = False
        y2 = y2 + 5
        PFontSize = 8
        If CNT = 6 Then
            While J <= IvArayEndi
                ' Listall items are 0-based, so entry J is item J - 1.
                If Listall.Items(J - 1).Selected = True Then
                    PrintListLine(e, y2, J)
                    ' The page breaks once y2 passes 1050; J is advanced here because the jump
                    ' skips the increment below, so both branches leave J on the next entry to
                    ' print.
                    If y2 > 1050 Then
                        J = J + 1
                        pageNum = pageNum + 1

                        GoTo L0
                    End If

                End If
                J = J + 1

            End While
        Else
            While J <= IvArayEndi
                PrintListLine(e, y2, J)
                J = J + 1
                If y2 > 1050 Then
                    pageNum = pageNum + 1

                    GoTo L0
                End If

            End While
        End If
        ' Once every entry is printed, the bottom rule moves 2 up in normal mode or 5 down in
        ' condensed mode, and pageNum = 0 marks the last page.
        If P = 0 Then
            y2 = y2 - 2
        Else
            y2 = y2 + 5
        End If

        PDrawWidth = 1
        PrintLine(e, 0, y2, 765, y2)
        PDrawWidth = 1
        pageNum = 0
' A page break and the last page both reach here to draw the column separators from y to y2.
L0:
        PDrawWidth = 1
        PrintLine(e, 0, y, 0, y2)
        PDrawWidth = 1 / 4
        PrintLine(e, 41, y, 41, y2)
        PrintLine(e, 84, y, 84, y2)
        PrintLine(e, 127, y, 127, y2)
        PrintLine(e, 158, y, 158, y2)
        PrintLine(e, 210, y, 210, y2)
        PrintLine(e, 232, y, 232, y2)
        PrintLine(e, 405, y, 405, y2)
        PrintLine(e, 485, y, 485, y2)

        PrintLine(e, 595, y, 595, y2)
        PrintLine(e, 685, y, 685, y2)
        PDrawWidth = 1
        PrintLine(e, 765, y, 765, y2)

        ' A pageNum above 0 means a page break, so only the continuation note is drawn; otherwise
        ' the totals line follows.
        If pageNum > 0 Then
            PDrawWidth = 1 / 4
            PrintLine(e, 0, y2, 765, y2)
            y2 = y2 + 10
            dd = "*** MORE ON NEXT PAGE ***"
            PrintText(e, dd, 5, y2, True)
            Exit Sub
        Else
            PrintLine(e, 0, y2, 765, y2)
            PDrawWidth = 1 / 4
            y2 = y2 + 10
            PFontBold = True
            If CNT = 6 Then
                ' Pending and Total use the False flag at their right-hand x values, and Finalised
                ' is drawn with True from x = 10.
                dd = "Pending =  " & Format(sublistNPaid, "currency")
                PrintText(e, dd, 485, y2, False)
                dd = "Total =  " & Format(sublisttot, "currency")
                PrintText(e, dd, 763, y2, False)
                dd = "Finalised =  " & Format(sublistpaid, "currency")
                PrintText(e, dd, 10, y2, True)
            Else
                dd = "Pending =  " & Format(listNPaid, "currency")
                PrintText(e, dd, 485, y2, False)
                dd = "Total =  " & Format(listtot, "currency")
                PrintText(e, dd, 763, y2, False)
                dd = "Finalised =  " & Format(listpaid, "currency")
                PrintText(e, dd, 10, y2, True)
            End If
            PFontBold = False

            Exit Sub
        End If
' This is reached only through On Error, because the Exit Sub statements above keep the normal
' path out.
L1:
        MsgBox("line" & Str(J) & " Error in document " & Str(Err.Number) & Err.Description)

        pageNum = 0
        Exit Sub


    End Sub


End Class
