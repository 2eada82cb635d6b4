' Draws an order in the long layout and sends it by email as a PDF. exportToEmail resets the
' shared totals and page counters and opens a PDF graphics document. It then calls the layout
' routine chosen by doctype, adding a page between calls, until pageNum comes back as zero, and
' finally hands off to emailRemit. PrintlongformData draws one page: letterhead and boxes, the
' status heading and the body, then either a carry-over notice or the totals, notes and due-date
' messages. These steps share form-level state (pageNum, Q, P, printToT, exportboxs, IvTopRec0),
' and emailRemit attaches the file only by rebuilding the same path from status, prefix and record
' number.
Imports C1.Win.C1Spell
Imports System
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.IO.Path
Imports Microsoft.VisualBasic.Compatibility


Partial Public Class listForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one page onto e, which can be a printer surface or the PDF wrapper; during export
    ''' exportboxs is 1, so the letterhead and boxes print whatever setup says.
    ''' </summary>
    Public Sub PrintlongformData(ByVal e As Object)
        Dim status As String = " "
        Dim txt As String
        If Val(CompSetup0.OprintLhead0) = 1 Or exportboxs = 1 Then PrintLetterhead(e)
        If Val(CompSetup0.OprintBox0) = 1 Or exportboxs = 1 Then PrintlongformBoxs(e)
        PFontName = "Times New Roman" : PFontSize = 16 : PFontBold = True : PFontItalic = False : PFontUnderline = False : PForeColor = Color.Black
        OrderStatus(status)
        ' Rub is centred in a 250-unit span starting at HEAD0(1).width0; e.g. a text width of 100
        ' gives an offset of (250 - 100) / 2 = 75.
        Dim w As Integer = Printing.TextWidth(e, Rub)
        PrintText(e, Rub, Val(HEAD0(1).width0) + (250 - w) / 2, CInt(Val(HEAD0(1).height0)) + 5, True)
        ' Q starts at 960 for printOrderbody; when it is zero afterwards the body did not fit, so
        ' the page number advances and the totals wait for the next call.
        Q = 960
        printOrderbody(e, status, Q)
        If Q = 0 Then pageNum = pageNum + 1 : txt = "TOTAL ON NEXT PAGE" : PrintText(e, txt, 470, 1090, True) : Exit Sub
        ' When P is 1 the fonts and pageNum are reset and the page ends with no totals, notes or
        ' signature line.
        If P = 1 Then PFontSize = 10 : PFontName = "Times New Roman" : PFontBold = False : PFontItalic = False : pageNum = 0 : Exit Sub
        ' printToT is 6 (vbYes) unless the price prompt in exportToEmail was answered No, in which
        ' case the whole totals block is skipped.
        If printToT = 6 Then
            PFontSize = 12
            ' Total rows sit 19 units apart: 1005, 1024, 1043, so the payment block starts at
            ' 1062.
            Dim top As Integer = 1005
            txt = "Ex-" & taxL & " Total"
            PrintText(e, txt, 625, top)
            txt = Format(Val(IvTopRec0.invTotal0) - Val(IvTopRec0.invtaxtot0), "currency")
            PrintText(e, txt, 768, top) : top = top + 19
            txt = taxL & " Total"
            PrintText(e, txt, 625, top)
            txt = Format(Val(IvTopRec0.invtaxtot0), "currency")
            PrintText(e, txt, 768, top) : top = top + 19
            txt = "Total With " & taxL
            PrintText(e, txt, 625, top)
            txt = Format(Val(IvTopRec0.invTotal0), "currency")
            PrintText(e, txt, 768, top) : top = top + 19
            ' Statuses P and C show the full total as settled with zero outstanding; otherwise a
            ' part payment prints the paid amount and then the total minus it, e.g. 500 and 200
            ' give 200 then 300.
            If Val(IvTopRec0.PartPaid0) <> 0 Or IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "C" Then
                If IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "C" Then
                    If IvTopRec0.Stat0 = "P" Then txt = "Filled Amount" : PrintText(e, txt, 625, top)
                    If IvTopRec0.Stat0 = "C" Then txt = "Credited Amount" : PrintText(e, txt, 625, top)
                    txt = Format(Val(IvTopRec0.invTotal0), "currency")
                    PrintText(e, txt, 768, top) : top = top + 27
                    txt = "Outstanding Total " : PrintText(e, txt, 625, top)
                    txt = Format(0, "currency") : PrintText(e, txt, 768, top)
                Else
                    If IvTopRec0.Stat0 = "N" Or IvTopRec0.Stat0 = "D" Then txt = "Filled Amount" : PrintText(e, txt, 625, top)
                    If IvTopRec0.Stat0 = "R" Then txt = "Credited Amount" : PrintText(e, txt, 625, top)
                    txt = Format(Val(IvTopRec0.PartPaid0), "currency")
                    PrintText(e, txt, 768, top) : top = top + 27
                    ' N, R and D label the remainder "Outstanding Total"; any other status uses
                    ' the status text as the label.
                    If InStr("NRD", IvTopRec0.Stat0) > 0 Then
                        txt = "Outstanding Total "
                    Else
                        txt = status & " Total "
                    End If
                    PrintText(e, txt, 625, top)
                    txt = Format(Val(IvTopRec0.invTotal0) - Val(IvTopRec0.PartPaid0), "currency")
                    PrintText(e, txt, 768, top)
                End If
            Else
                ' PartPaid0 is zero on this branch, so the remaining total equals invTotal0.
                top = top + 27
                txt = status & " Total "
                PrintText(e, txt, 625, top)
                txt = Format(Val(IvTopRec0.invTotal0) - Val(IvTopRec0.PartPaid0), "currency")
                PrintText(e, txt, 768, top)
            End If
        End If
      
        PFontSize = 10
        Dim top1 As Integer = 1005
        ' The spare and code fields are each centred in a 140-unit column at x 15 and x 170, with
        ' the label above and the value 16 units lower.
        If CompSetup0.OPrintSpare0 = "1" And Trim(IvTopRec0.spare10) <> "" Then
            PrintText(e, Trim(AllSetup0.OrdSpareName0), 15 + CInt((140 - TextWidth(e, Trim(AllSetup0.OrdSpareName0))) / 2), top1, True)
            PrintText(e, Trim(IvTopRec0.spare10), 15 + CInt((140 - TextWidth(e, Trim(IvTopRec0.spare10))) / 2), top1 + 16, True)
        End If
        If CompSetup0.OPrintCode0 = "1" And Trim(IvTopRec0.code0) <> "" Then
            PrintText(e, Trim(AllSetup0.OrdCodeName0), 170 + (140 - TextWidth(e, Trim(AllSetup0.OrdCodeName0))) / 2, top1, True)
            PrintText(e, Trim(IvTopRec0.code0), 170 + (140 - TextWidth(e, Trim(IvTopRec0.code0))) / 2, top1 + 16, True)
        End If
        PFontBold = True
        ' The signature wording depends on the status, and the staff name comes from User0 indexed
        ' by Staff0.
        If IvTopRec0.Stat0 = "N" Or IvTopRec0.Stat0 = "D" Then txt = "Goods  Ordered By - " & Trim(User0(Val(IvTopRec0.Staff0)).username0) & "  :  Signature." : PrintText(e, txt, 30, 983, True)
        If IvTopRec0.Stat0 = "Q" Then txt = "P & A  is Requested By - " & Trim(User0(Val(IvTopRec0.Staff0)).username0) : PrintText(e, txt, 30, 983, True)
        If IvTopRec0.Stat0 = "R" Then txt = "Goods  Returned By - " & Trim(User0(Val(IvTopRec0.Staff0)).username0) : PrintText(e, txt, 30, 983, True) : PFontBold = False
        top1 = 1041 : PFontSize = 10
        ' The two setup order notes print at 1041 and 1066.
        TextLongprint(e, CompSetup0.ordnote10, 425, 18, top1, 2, 12, 0)
        top1 = 1066 : PFontSize = 10
        TextLongprint(e, CompSetup0.ordnote20, 425, 18, top1, 2, 12, 0)
     
        PFontBold = True
        Dim dueDay As Double
        top1 = 1092
        PFontSize = 10
        If InStr("ND", IvTopRec0.Stat0) > 0 Then
            ' The due day treats a year as 360 and a month as 30 units, then adds the term. It
            ' adds 30 more when md0 is "M", otherwise the invoice day: 24, 5, 30 and day 10 give
            ' 8640 + 150 + 30 + 10 = 8830. The overdue note prints when todaynumber is past that
            ' value.
            dueDay = Val(IvTopRec0.IYear0) * 360 + Val(IvTopRec0.IMonth0) * 30 + Val(IvTopRec0.term0)
            If IvTopRec0.md0 = "M" Then dueDay = dueDay + 30 Else dueDay = dueDay + Val(IvTopRec0.IDay0)
            If todaynumber > dueDay Then
                If IvTopRec0.Stat0 = "N" Or IvTopRec0.Stat0 = "D" Then
                    PrintText(e, CompSetup0.OrdOverDueNote0, 18, top1, True)
                End If
            Else
                If IvTopRec0.Stat0 = "N" Or IvTopRec0.Stat0 = "D" Then PrintText(e, CompSetup0.notfillNote0, 18, top1, True)
            End If
        End If
        If IvTopRec0.Stat0 = "P" Then PrintText(e, CompSetup0.FilledNote0, 18, top1, True)
        If IvTopRec0.Stat0 = "Q" Then
            TextLongprint(e, "NOTE: This is NOT an Order, only a Price and Availability request. ", 425, 18, top1, 2, 12, 0)
        End If

        PFontBold = False
        ' Clearing pageNum tells the export loop that this page was the last.
        pageNum = 0
    End Sub


    ''' <summary>
    ''' Builds the PDF for the current order through the graphics wrapper, then opens the email
    ''' step.
    ''' </summary>
    Public Sub exportToEmail()
        Dim SaveDir As String = CurDir() & "\"
        Dim status As String = " "
        OrderStatus(status)
        Cursor = Cursors.WaitCursor
        Dim Pgw As PrintGraphicsWrapper
        Dim graphics As New RareFind.DigitalDocumentCreation.Graphics
        Pgw = New PrintGraphicsWrapper(graphics)
        graphics.LicenseKey = "YOUR-LICENSE-KEY"
        graphics.SelectedFormat = RareFind.DigitalDocumentCreation.DocumentFormats.pdf

        graphics.SilentMode = False

        graphics.ShowPropertiesDialog = False

        ' emailRemit rebuilds this exact path to attach the file, so the two expressions must stay
        ' in step.
        graphics.PDFProperties.Save.FileName = NetPath & "documents\computer" & computer & "\" & status & IvTopRec0.IPre0 & Trim(IvTopRec0.recordnum0) & ".PDF"
        graphics.PDFProperties.Save.ViewCreatedFile = utilform.ShowCk.Checked
        graphics.PDFProperties.Save.OpenFolder = utilform.folderCk.Checked
        graphics.PDFProperties.Save.CreateNewFolder = False

        ' The running totals and counters are cleared so the layout routines start fresh; pageNum
        ' starts at 1 so the loop runs at least once.
        J = 0
        pageNum = 1
        temptot = 0
        tot = 0
        subtot = 0
        Gtot = 0

        ' The left and top alignment settings are scaled into drawing units.
        alinex = Val(CompSetup0.LEFTaline0) * 3.935
        aliney = Val(CompSetup0.TOPaline0) * 3.935
        graphics.BeginDoc()
        graphics.BeginPage()
        ChDir(SaveDir)
        ' Layouts 0 to 3 show prices by default. When setup asks, or for a Q status, the user
        ' chooses instead, and answering No (7) hides the totals block.
        If doctype < 4 And doctype > -1 Then
            printToT = 6
            If CompSetup0.OAskAmounts0 = "1" Or IvTopRec0.Stat0 = "Q" Then
                printToT = MsgBox("Do you wish to show item Prices on Order?" & Chr(13) & Chr(13) & "Note this message can be turned off in setup", vbYesNo + vbQuestion, "Print Order")
            End If
        End If
' Forces the letterhead and boxes into the PDF; it is cleared once the document ends.
exportboxs = 1

' Each pass draws one page, and a nonzero pageNum afterwards means there is more, so the current
' page is closed and a new one begun.
do1:
        If doctype = 0 Then PrintSTDformData(Pgw)
        If doctype = 1 Then PrintcutformData(Pgw)
        If doctype = 2 Then PrintsmallformData(Pgw)
        If doctype = 3 Then PrintlongformData(Pgw)
        ' No layout routine draws a layout above 3, so its page is the last.
        If doctype > 3 Then pageNum = 0
        If pageNum > 0 Then
            graphics.EndPage()
            graphics.BeginPage()
        End If

    If pageNum <> 0 Then GoTo do1
        Me.Focus()

        ' Closes the last page begun and writes the file before emailRemit attaches it.
        graphics.EndPage()
        graphics.EndDoc()
        exportboxs = 0
        emailRemit()
        Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' Fills the email dialog from setup, the customer record and the order, then sends by SMTP or,
    ''' when setup selects it, by Outlook.
    ''' </summary>
    Public Sub emailRemit()
        Dim status As String = ""
        emailCleantag = 1
        EmailForm.lheadCk.Visible = False
        EmailForm.lheadCk.Checked = False
        EmailForm.Host = Trim(pinSetup0.EmailSMTP0) & " "
        EmailForm.From = Trim(pinSetup0.EmailAdd0) & " "
        ' When no sender address is set, the text of HEAD0(6) is used as the sender.
        If Trim(pinSetup0.EmailAdd0) = "" Then EmailForm.From = Trim(HEAD0(6).textdata0)

        EmailForm.To = custrec0.email0
        OrderStatus(status)
        EmailForm.Subject = status & " From " & Trim(HEAD0(1).textdata0)
        EmailForm.Message = " To " & Trim(IvTopRec0.first0) & " " & Trim(IvTopRec0.name0) & " ... Supplier No. " & IvTopRec0.Actnum0 & " ..... From " & Trim(HEAD0(1).textdata0) & " .. " & Trim(HEAD0(2).textdata0) & " .. " & Trim(HEAD0(3).textdata0)
        ' emailType 2 or 4 uses the PDF message and attaches the file; 1 or 3 uses the HTML
        ' message only; any other value leaves HTMLMessage as it was.
        If emailType = 2 Or emailType = 4 Then EmailForm.HTMLMessage = GetPdfMessage()
        If emailType = 1 Or emailType = 3 Then EmailForm.HTMLMessage = GetHTMLMessage()

        EmailForm.attachLHeadFile = True
        EmailForm.Attachlst.Items.Clear()
        EmailForm.Attachments = Nothing
        If emailType = 2 Or emailType = 4 Then
            EmailForm.Attachlst.Items.Add(NetPath & "documents\computer" & computer & "\" & status & IvTopRec0.IPre0 & Trim(IvTopRec0.recordnum0) & ".PDF")
            ' The attachment array is sized to the list and filled from it, so it holds exactly
            ' the listed paths.
            System.Array.Resize(EmailForm.Attachments, EmailForm.Attachlst.Items.Count)
            EmailForm.Attachlst.Items.CopyTo(EmailForm.Attachments, 0)
        End If
        ' While useOutlook0 is 0 the dialog repeats. Cancel leaves at once, a send error shows a
        ' message and reopens the dialog, and success jumps past the Outlook call. Any other
        ' setting skips the loop and sends through Outlook.
        Do While Val(pinSetup0.useOutlook0) = 0
            ordTopForm.Cursor = Cursors.WaitCursor
            EmailForm.ShowDialog()
            Me.BringToFront()
            ordTopForm.Select()
            If EmailForm.DialogResult = Windows.Forms.DialogResult.Cancel Then
                EmailForm.Attachments = Nothing
                ordTopForm.Cursor = Cursors.Default
                Exit Sub
            End If
            ordTopForm.Cursor = Cursors.WaitCursor


            Dim eMessage As String = ""
            Dim eAdd As String = ""
            I = EmailForm.ToTxt.Text.IndexOf(",")
            If I > 0 Then
                eAdd = EmailForm.ToTxt.Text.Substring(0, I)
                eMessage = Trim(EmailForm.ToTxt.Text.Substring(I + 1))
            Else
                eAdd = EmailForm.ToTxt.Text
            End If

            If EmailForm.SendSMTPEmail(Trim(pinSetup0.EmailSMTP0), EmailForm.Message, EmailForm.HTMLMessage, EmailForm.FromTxt.Text, eAdd, eMessage, EmailForm.SubjectTxt.Text, EmailForm.Attachments) <> EmailForm.EmailModError.None Then
                MsgBox("ERROR in sending mail please check the " & Rub, MsgBoxStyle.Critical, "EMAIL ERROR")
                ordTopForm.Cursor = Cursors.Default
            Else
                ordTopForm.Cursor = Cursors.Default
                GoTo exit1
            End If
        Loop
        EmailForm.attachLHeadFile = True
        EmailForm.SendOutlookEmail(Trim(EmailForm.Message) & "<BR>", EmailForm.HTMLMessage, EmailForm.To, EmailForm.Subject, EmailForm.Attachments)
' Both the SMTP and Outlook paths finish here, clearing the attachments and restoring the cursor.
exit1:
        EmailForm.Attachments = Nothing
        ordTopForm.Cursor = Cursors.Default
    End Sub


End Class
