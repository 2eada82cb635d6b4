' Lays out and fills one printed order page from the shared order record IvTopRec0 and setup
' records, and separately draws the ruled frame for the long form. PrintsmallformData optionally
' draws letterhead and boxes, centres a title, hands item lines to printOrderbody, then prints
' totals, optional custom fields, a staff line and status-dependent notes. Text style lives in
' shared fields (PFontName, PFontSize, PFontBold, PForeColor) that PrintText and TextLongprint
' read, so each block sets them before printing. pageNum advances when the body overflows and
' returns to 0 when the order finishes.
Imports System.drawing.printing
Imports RareFind.DigitalDocumentCreation
Imports C1.Win.C1Spell

Partial Public Class listForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' e is untyped and only passed on to the drawing helpers; status is passed to OrderStatus and
    ''' printOrderbody and later forms the "Total" labels.
    ''' </summary>
    Public Sub PrintsmallformData(ByVal e)
        Dim status = " "
        ' Either a setup flag of 1 or exportboxs = 1 turns on the letterhead, and likewise the
        ' boxes on the next line.
        If Val(CompSetup0.OprintLhead0) = 1 Or exportboxs = 1 Then Call PrintLetterhead(e)
        If Val(CompSetup0.OprintBox0) = 1 Or exportboxs = 1 Then Call PrintsmallformBoxs(e)
        PFontName = "Times New Roman"
        PFontSize = 16
        PFontBold = True
        PFontItalic = False
        PFontUnderline = False

        PForeColor = System.Drawing.Color.Black
        Call OrderStatus(status)
        Dim w As Integer
        ' Centres Rub in a 250-unit span starting at the header box's x; for example, w = 100
        ' gives x = width0 + 75.
        w = TextWidth(e, Rub)
        PrintText(e, Rub, Val(HEAD0(1).width0) + ((250 - w) / 2), CInt(Val(HEAD0(1).height0)) + 5, True)

        ' Q is set to 660 before the body call; if it is 0 afterwards, the items did not fit, so
        ' the page ends with a carry-over notice and skips the totals.
        Q = 660
        Call printOrderbody(e, status, Q)
        If Q = 0 Then
            pageNum = pageNum + 1
            PrintText(e, "TOTAL ON NEXT PAGE", 470, 790, True)
            Exit Sub
        ElseIf P = 1 Then
            PFontSize = 10
            PFontName = "Times New Roman"
            PFontBold = False
            PFontItalic = False
            pageNum = 0
            Exit Sub
        End If

        ' Totals print only when printToT is 6; rows are 19 apart from 705, so they land at 705,
        ' 724 and 743, leaving top at 762.
        If printToT = 6 Then

            PFontSize = 12
            Dim top As Integer
            top = 705
            PrintText(e, "Ex-" & taxL & " Total", 625, top, False)
            PrintText(e, Format(Val(IvTopRec0.invTotal0) - Val(IvTopRec0.invtaxtot0), "currency"), 768, top, False)
            top = top + 19
            PrintText(e, taxL & " Total", 625, top, False)
            PrintText(e, Format(Val(IvTopRec0.invtaxtot0), "currency"), 768, top, False)
            top = top + 19
            PrintText(e, "Total With " & taxL, 625, top, False)
            PrintText(e, Format(Val(IvTopRec0.invTotal0), "currency"), 768, top, False)
            top = top + 19


            ' Three cases: status P or C shows the full total as settled with nothing outstanding;
            ' another paid amount shows it with the remainder, e.g. 500 total, 200 paid gives 300;
            ' otherwise the total less PartPaid, which is 0 here.
            If Val(IvTopRec0.PartPaid0) <> 0 Or IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "C" Then

                If IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "C" Then
                    If IvTopRec0.Stat0 = "P" Then PrintText(e, "Filled Amount", 625, top, False)
                    If IvTopRec0.Stat0 = "C" Then PrintText(e, "Credited Amount", 625, top, False)
                    PrintText(e, Format(Val(IvTopRec0.invTotal0), "currency"), 768, top, False)

                    top = top + 27

                    PrintText(e, "Outstanding Total", 625, top, False)
                    PrintText(e, Format(0, "currency"), 768, top, False)

                Else
                    If IvTopRec0.Stat0 = "N" Or IvTopRec0.Stat0 = "D" Then PrintText(e, "Filled Amount", 625, top, False)
                    If IvTopRec0.Stat0 = "R" Then PrintText(e, "Credited Amount", 625, top, False)

                    PrintText(e, Format(Val(IvTopRec0.PartPaid0), "currency"), 768, top, False)
                    top = top + 27
                    If InStr("NRD", IvTopRec0.Stat0) > 0 Then
                        PrintText(e, "Outstanding Total", 625, top, False)
                    Else
                        PrintText(e, status & " Total", 625, top, False)
                    End If
                    PrintText(e, Format(Val(IvTopRec0.invTotal0) - Val(IvTopRec0.PartPaid0), "currency"), 768, top, False)
                End If

            Else
                top = top + 27
                PrintText(e, status & " Total ", 625, top, False)
                PrintText(e, Format(Val(IvTopRec0.invTotal0) - Val(IvTopRec0.PartPaid0), "currency"), 768, top, False)
            End If

        End If

        PFontSize = 10
        Dim top1 As Integer
        top1 = 705
        ' Each optional field prints only when enabled and non-blank, with its label and value
        ' centred in a 140-wide column at x = 15 (or x = 170 below), on rows 705 and 721.
        If CompSetup0.OPrintSpare0 = "1" And (Trim(IvTopRec0.spare10) <> "") Then
            Dim colWidth As Single
            colWidth = 1.4 * 100
            w = ((colWidth - TextWidth(e, Trim(AllSetup0.OrdSpareName0))) / 2)
            PrintText(e, Trim(AllSetup0.OrdSpareName0), 15 + w, top1, True)
            colWidth = 1.4 * 100
            w = ((colWidth - TextWidth(e, Trim(IvTopRec0.spare10))) / 2)
            PrintText(e, Trim(IvTopRec0.spare10), 15 + w, top1 + 16, True)
        End If

        If CompSetup0.OPrintCode0 = "1" And (Trim(IvTopRec0.code0) <> "") Then
            Dim colWidth As Single
            colWidth = 1.4 * 100
            w = ((colWidth - TextWidth(e, Trim(AllSetup0.OrdCodeName0))) / 2)
            PrintText(e, Trim(AllSetup0.OrdCodeName0), 170 + w, top1, True)
            colWidth = 1.4 * 100
            w = ((colWidth - TextWidth(e, Trim(IvTopRec0.code0))) / 2)
            PrintText(e, Trim(IvTopRec0.code0), 170 + w, top1 + 16, True)
        End If

        PFontBold = True
        ' The staff name is looked up by using Staff0 as an index into User0.
        If IvTopRec0.Stat0 = "N" Or IvTopRec0.Stat0 = "D" Then PrintText(e, "Goods Ordered By - " & Trim(User0(Val(IvTopRec0.Staff0)).username0) & "  :  Signature.", 18, 792, True)
        If IvTopRec0.Stat0 = "Q" Then PrintText(e, "P & A is Requested By - " & Trim(User0(Val(IvTopRec0.Staff0)).username0), 18, 792, True)
        ' In this single-line If the bold reset runs only for status R; bold is set on again below
        ' anyway.
        If IvTopRec0.Stat0 = "R" Then PrintText(e, "Goods Returned By - " & Trim(User0(Val(IvTopRec0.Staff0)).username0), 18, 792, True) : PFontBold = False


        top1 = 741
        PFontSize = 10
        ' The two configured order notes go at 741 and 766, both at size 10.
        TextLongprint(e, CompSetup0.ordnote10, 425, 18, top1, 2, 12, 0)
        top1 = 766
        PFontSize = 10
        TextLongprint(e, CompSetup0.ordnote20, 425, 18, top1, 2, 12, 0)

        PFontBold = True

        top1 = 817
        PFontSize = 10
        Dim dueDay As Double
        If InStr("ND", IvTopRec0.Stat0) > 0 Then
            ' Due day uses a 360-day year and 30-day months; year 2020, month 3, term 30 gives
            ' 727200 + 90 + 30 = 727320, then plus 30 when md0 is "M", otherwise plus the invoice
            ' day.
            dueDay = (Val(IvTopRec0.IYear0) * 360) + (Val(IvTopRec0.IMonth0) * 30) + Val(IvTopRec0.term0)
            If IvTopRec0.md0 = "M" Then
                dueDay = dueDay + 30
            Else
                dueDay = dueDay + Val(IvTopRec0.IDay0)
            End If
            ' Past the due day the overdue note prints, otherwise the not-filled note; the inner
            ' N/D checks repeat the outer condition.
            If todaynumber > dueDay Then
                If IvTopRec0.Stat0 = "N" Or IvTopRec0.Stat0 = "D" Then
                    PrintText(e, "NOTE: " & CompSetup0.OrdOverDueNote0, 18, top1, True)
                End If

            Else
                If IvTopRec0.Stat0 = "N" Or IvTopRec0.Stat0 = "D" Then PrintText(e, "NOTE: " & CompSetup0.notfillNote0, 18, top1, True)

            End If
        End If

        If IvTopRec0.Stat0 = "P" Then
            PrintText(e, "NOTE: " & CompSetup0.FilledNote0, 18, top1, True)
        End If
        If IvTopRec0.Stat0 = "Q" Then
            TextLongprint(e, "NOTE: This is NOT an Order, only a Price and Availability request. ", 425, 18, top1, 2, 12, 0)
        End If
        PFontBold = False
        ' Resetting pageNum lets the next order start its numbering fresh.
        pageNum = 0
    End Sub


    ''' <summary>
    ''' Draws only the empty frame: title box, delivery box, totals grid, item area with column
    ''' rules, footer area and margin marks; RoyalBlue is used when OblueBox0 is 1.
    ''' </summary>
    Public Sub PrintlongformBoxs(ByVal e)

        If Val(CompSetup0.OblueBox0) = 1 Then PForeColor = System.Drawing.Color.RoyalBlue


        PDrawWidth = 0.8
        PrintRectangle(e, Val(HEAD0(1).width0) - 5, Val(HEAD0(1).height0), 260, 34, 0, 5) ' small rect Title. 
        PrintRectangle(e, 15, 225, 455, 100, 0, 5) ' small rect Delivery Add. 
        PrintRectangle(e, 485, 200, 285, 150, 0, 0) 'rect Total
        PDrawWidth = 0.4
        PrintLine(e, 485, 225, 770, 225) 'Total line 
        PrintLine(e, 485, 250, 770, 250) 'Total line 
        PrintLine(e, 485, 275, 770, 275) 'Total line 
        PrintLine(e, 485, 300, 770, 300) 'Total line 
        PrintLine(e, 485, 325, 770, 325) 'Total line 
        PrintLine(e, 630, 200, 630, 350) 'Total line 

        PDrawWidth = 0.8
        PrintRectangle(e, 15, 367, 755, 633, 0, 0) 'rect Items. 

        PDrawWidth = 0.4
        ' Column rules run from 380 to 1000, the bottom of the item box drawn above.
        PrintLine(e, 75, 380, 75, 1000)
        PrintLine(e, 550, 380, 550, 1000)
        PrintLine(e, 630, 380, 630, 1000)
        PrintLine(e, 675, 380, 675, 1000)

        PDrawWidth = 0.8
        PrintRectangle(e, 15, 1000, 755, 110, 0, 0) 'rect Others
        PrintLine(e, 460, 1000, 460, 1110)
        PDrawWidth = 0.4
        PrintLine(e, 15, 1040, 460, 1040) 'Others Line  
        PrintLine(e, 163, 1000, 163, 1040) 'Others Line  
        PrintLine(e, 311, 1000, 311, 1040) 'Others Line  
        PrintLine(e, 460, 1085, 770, 1085)
        PrintLine(e, 630, 1000, 630, 1110)

        PDrawWidth = 0.8
        PrintRectangle(e, 20, 357, 742, 21, 0, 4) 'rect Items hed. 
        PDrawWidth = 0.5
        PFontSize = 5
        PrintText(e, "Copyright (2007) GarroNex Software 0800000000", 15, 1110, True)


        PFontSize = 10
        ' The ">" marks sit at x = -4, just left of the page margin, at heights 370 and 780.
        PrintText(e, ">", -4, 370, True)
        PrintText(e, ">", -4, 780, True)

        ' Font name and colour are restored so later text is not drawn in blue; PDrawWidth stays
        ' 0.5 and the font size stays 10.
        PFontName = "Times New Roman"
        PForeColor = System.Drawing.Color.Black


    End Sub

End Class
