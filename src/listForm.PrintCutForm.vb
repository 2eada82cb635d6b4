' Draws a one-page order form onto the print target e using shared drawing helpers with absolute
' coordinates and shared font fields (PFontName, PFontSize, PFontBold, PForeColor) that stay in
' force until changed. PrintcutformData prints the optional letterhead and box frame, then the
' centred heading, then the item lines through printOrderbody. Depending on Q, P and printToT
' afterwards, it stops there or goes on to the totals column. It ends with the spare and code
' cells, the order number, the notes, the signature line and the "To:" block, all read from
' IvTopRec0, CompSetup0, AllSetup0 and HEAD0. PrintsmallformBoxs draws a separate frame of
' rectangles and rules for a smaller layout.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Globalization.CultureInfo
Imports Microsoft.Office.Interop


Partial Public Class listForm
    Inherits System.Windows.Forms.Form

    Sub PrintcutformData(ByVal e As Object)
        Dim status$ = " "
        Dim top%, w%, I%
        Dim dueDay#, J%
        Dim txt$
        ' Val of a non-numeric setting is 0, so only a setting of exactly 1 turns the letterhead
        ' on; exportboxs = 1 forces both the letterhead and the boxes regardless of the settings.
        If Val(CompSetup0.OprintLhead0) = 1 Or exportboxs = 1 Then
            PrintLetterhead(e)
        End If
        If Val(CompSetup0.OprintBox0) = 1 Or exportboxs = 1 Then
            PrintcutformBoxs(e)
        End If

        PFontName = "Times New Roman" : PFontSize = 16
        PFontBold = True : PFontItalic = False : PFontUnderline = False : PForeColor = Color.Black
        OrderStatus(status)
        ' Centres the text in Rub inside a 250-wide slot starting at HEAD0(1).width0; for example,
        ' a text width of 100 gives an x of width0 + 75.
        w = TextWidth(e, Rub)
        PrintText(e, Rub, Val(HEAD0(1).width0) + (250 - w) / 2, CInt(Val(HEAD0(1).height0)) + 5, True)
        Q = 690
        printOrderbody(e, status, Q)
        ' Q is set to 690 before the body is printed; 0 afterwards means the items ran onto
        ' another page, so only the carry-over note is printed and pageNum keeps counting. P = 1
        ' resets the font and pageNum and skips everything below. Otherwise the totals block runs
        ' only when printToT equals 6.
        If Q = 0 Then
            pageNum = pageNum + 1
            PFontSize = 10
            PrintText(e, "TOTAL ON NEXT PAGE", 470, 860, True)
            Exit Sub
        ElseIf P = 1 Then
            PFontSize = 10 : PFontName = "Times New Roman" : PFontBold = False : PFontItalic = False
            pageNum = 0
            Exit Sub
        ElseIf Not printToT = 6 Then
        Else
            ' Totals are laid out in two columns, with labels at x 625 and amounts at x 768 (625 +
            ' 143).
            PFontSize = 11
            top = 725
            txt = taxL + " Total"
            PrintText(e, txt, 625, top, False)
            txt = Format(Val(IvTopRec0.invtaxtot0), "currency")
            PrintText(e, txt, 625 + 143, top, False)
            top = top + 15
            txt = "Total With " & taxL
            PrintText(e, txt, 625, top, False)
            txt = Format(Val(IvTopRec0.invTotal0), "currency")
            PrintText(e, txt, 625 + 143, top, False)
            top = 775
            txt = "Ex-" & taxL & " Total"
            PrintText(e, txt, 625, top, False)
            ' The ex-tax figure is derived as total minus tax; for example, 110 - 10 gives 100.
            txt = Format(Val(IvTopRec0.invTotal0) - Val(IvTopRec0.invtaxtot0), "currency")
            PrintText(e, txt, 625 + 143, top, False)
            top = top + 19
            txt = taxL & " Total"
            PrintText(e, txt, 625, top, False)
            txt = Format(Val(IvTopRec0.invtaxtot0), "currency")
            PrintText(e, txt, 625 + 143, top, False)
            top = top + 19
            txt = "Total With " & taxL
            PrintText(e, txt, 625, top, False)
            txt = Format(Val(IvTopRec0.invTotal0), "currency")
            PrintText(e, txt, 625 + 143, top, False)
            top = top + 19
            ' For status P or C, the whole invoice total is shown as filled or credited and the
            ' outstanding amount is fixed at 0. Otherwise a non-zero PartPaid0 is shown as the
            ' paid amount and subtracted from the total.
            If Val(IvTopRec0.PartPaid0) <> 0 Or IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "C" Then
                If IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "C" Then
                    If IvTopRec0.Stat0 = "P" Then
                        txt = "Filled Amount"
                        PrintText(e, txt, 625, top, False)
                    End If
                    If IvTopRec0.Stat0 = "C" Then
                        txt = "Credited Amount"
                        PrintText(e, txt, 625, top, False)
                    End If
                    txt = Format(Val(IvTopRec0.invTotal0), "currency")
                    PrintText(e, txt, 625 + 143, top, False)
                    top = 860
                    txt = "Outstanding Total "
                    PrintText(e, txt, 625, top, False)
                    txt = Format(0, "currency")
                    PrintText(e, txt, 625 + 143, top, False)
                Else
                    ' The label is printed only for N, D or R; any other status prints the paid
                    ' amount with no label beside it.
                    If IvTopRec0.Stat0 = "N" Or IvTopRec0.Stat0 = "D" Then
                        txt = "Filled Amount"
                        PrintText(e, txt, 625, top, False)
                    End If
                    If IvTopRec0.Stat0 = "R" Then
                        txt = "Credited Amount"
                        PrintText(e, txt, 625, top, False)
                    End If
                    txt = Format(Val(IvTopRec0.PartPaid0), "currency")
                    PrintText(e, txt, 625 + 143, top, False)
                    top = 860
                    ' An empty Stat0 also matches here, because InStr returns 1 for an empty
                    ' search string.
                    If InStr("NRD", IvTopRec0.Stat0) > 0 Then
                        txt = "Outstanding Total "
                        PrintText(e, txt, 625, top, False)
                    Else
                        txt = status & " Total "
                        PrintText(e, txt, 625, top, False)
                    End If
                    ' For example, a total of 110 with 40 part-paid prints an outstanding amount
                    ' of 70.
                    txt = Format(Val(IvTopRec0.invTotal0) - Val(IvTopRec0.PartPaid0), "currency")
                    PrintText(e, txt, 625 + 143, top, False)
                End If
            Else
                ' This branch is reached only when Val(PartPaid0) is 0, so the printed amount
                ' equals invTotal0.
                top = 860
                txt = status & " Total "
                PrintText(e, txt, 625, top, False)
                txt = Format(Val(IvTopRec0.invTotal0) - Val(IvTopRec0.PartPaid0), "currency")
                PrintText(e, txt, 625 + 143, top, False)
            End If
        End If
        PFontSize = 10
        top = 775
        ' Label and value are each centred in a 140-wide cell, with the spare cell at x 15 and the
        ' code cell at x 160. The half-difference is rounded on assignment to the integer w, so a
        ' text width of 40 gives x = 15 + 50.
        If CompSetup0.OPrintSpare0 = "1" And Not Trim(IvTopRec0.spare10) = "" Then
            w = (140 - TextWidth(e, Trim(AllSetup0.OrdSpareName0))) / 2
            PrintText(e, Trim(AllSetup0.OrdSpareName0), 15 + w, top, True)
            w = (140 - TextWidth(e, Trim(IvTopRec0.spare10))) / 2
            PrintText(e, Trim(IvTopRec0.spare10), 15 + w, top + 16, True)
        End If
        If CompSetup0.OPrintCode0 = "1" And Not Trim(IvTopRec0.code0) = "" Then
            w = (140 - TextWidth(e, Trim(AllSetup0.OrdCodeName0))) / 2
            PrintText(e, Trim(AllSetup0.OrdCodeName0), 160 + w, top, True)
            w = (140 - TextWidth(e, Trim(IvTopRec0.code0))) / 2
            PrintText(e, Trim(IvTopRec0.code0), 160 + w, top + 16, True)
        End If
        top = 815
        PFontSize = 10
        PrintText(e, status & " No. = " & IvTopRec0.IPre0 & Trim(IvTopRec0.recordnum0) & _
                       "  :   Supplier No. = " & Trim(IvTopRec0.Actnum0), 18, top, True)
        PrintText(e, "Supplier Name = " & IvTopRec0.name0, 18, top + 15, True)

        TextLongprint(e, CompSetup0.ordnote10, 300, 470, 1005, 3, 12, 0)
        TextLongprint(e, CompSetup0.ordnote20, 300, 470, 1045, 3, 12, 0)


        PFontBold = True
        top = 846
        PFontSize = 10
        PFontBold = True
        If IvTopRec0.Stat0 = "N" Or IvTopRec0.Stat0 = "D" Then
            ' The signer is looked up by Val(Staff0), so a non-numeric staff field indexes
            ' User0(0).
            PrintText(e, "Goods Ordered By - " & Trim(User0(Val(IvTopRec0.Staff0)).username0) & "  :  Signature.", 18, 955, True)
        End If
        If IvTopRec0.Stat0 = "Q" Then
            PrintText(e, "P & A is Requested By - " & Trim(User0(Val(IvTopRec0.Staff0)).username0), 18, 955, True)
        End If
        If IvTopRec0.Stat0 = "R" Then
            PrintText(e, "Goods Returned By - " & Trim(User0(Val(IvTopRec0.Staff0)).username0), 18, 955, True)
            PFontBold = False
        End If


        If IvTopRec0.Stat0 = "N" Or IvTopRec0.Stat0 = "D" Then
            ' Builds an approximate day count from a 360-day year and 30-day months plus the term.
            ' An "M" record adds a full 30 days instead of the day of the month. For example, year
            ' 2020, month 3, term 30 and day 15 give 727200 + 90 + 30 + 15 = 727335. The overdue
            ' test is only meaningful if todaynumber uses the same scale.
            dueDay = Val(IvTopRec0.IYear0) * 360 + Val(IvTopRec0.IMonth0) * 30 + Val(IvTopRec0.term0)
            If IvTopRec0.md0 = "M" Then
                dueDay = dueDay + 30
            Else
                dueDay = dueDay + Val(IvTopRec0.IDay0)
            End If
            If todaynumber > dueDay Then
                If IvTopRec0.Stat0 = "N" Or IvTopRec0.Stat0 = "D" Then
                    TextLongprint(e, CompSetup0.OrdOverDueNote0, 425, 18, top, 2, 12, 0)
                End If
            Else
                If IvTopRec0.Stat0 = "N" Or IvTopRec0.Stat0 = "D" Then
                    TextLongprint(e, CompSetup0.notfillNote0, 425, 18, top, 2, 12, 0)
                End If
            End If
        End If

        If IvTopRec0.Stat0 = "P" Then
            TextLongprint(e, CompSetup0.FilledNote0, 425, 18, top, 2, 12, 0)
        End If
        If IvTopRec0.Stat0 = "Q" Then
            TextLongprint(e, "NOTE: This is NOT an Order, only a Price and Availability request. ", 425, 18, top, 2, 12, 0)
        End If

        ' Restores plain 12-point text so that the address block does not inherit the bold note
        ' font.
        PFontBold = False
        PFontSize = 12 : PFontName = "Times New Roman"
        PFontBold = False : PFontItalic = False
        ' The three HEAD0 text lines print at x 100, 18 units apart, at y 1018, 1036 and 1054.
        top = 1000
        PrintText(e, "To:", 65, top, True)
        top = top + 18
        PrintText(e, Trim(HEAD0(1).textdata0), 100, top, True)
        top = top + 18
        PrintText(e, Trim(HEAD0(2).textdata0), 100, top, True)
        top = top + 18
        PrintText(e, Trim(HEAD0(3).textdata0), 100, top, True)

        ' Resetting pageNum lets the next form start its own page count.
        pageNum = 0
    End Sub


    ''' <summary>
    ''' Draws the small-form frame: a heading box at the HEAD0(1) position, an address box, a
    ''' right-hand grid of six 25-high rows split at x 630, the item area from 367 to 700 with four
    ''' column rules, and a totals area from 700 to 810. Outer borders use a pen width of 0.8 and
    ''' inner rules 0.4, so the width is set before each group.
    ''' </summary>
    Sub PrintsmallformBoxs(ByVal e As Object)
        ' The blue colour applies only when the setting is 1, and PForeColor is reset to black at
        ' the end so that later text is not drawn in blue.
        If Val(CompSetup0.OblueBox0) = 1 Then
            PForeColor = Color.RoyalBlue
        End If
        PDrawWidth = 0.8
        PrintRectangle(e, Val(HEAD0(1).width0) - 5, Val(HEAD0(1).height0), 260, 34, 0, 5)
        PrintRectangle(e, 15, 225, 455, 100, 0, 5)
        PrintRectangle(e, 485, 200, 285, 150, 0, 0)
        PDrawWidth = 0.4
        PrintLine(e, 485, 225, 770, 225)
        PrintLine(e, 485, 250, 770, 250)
        PrintLine(e, 485, 275, 770, 275)
        PrintLine(e, 485, 300, 770, 300)
        PrintLine(e, 485, 325, 770, 325)
        PrintLine(e, 630, 200, 630, 350)
        PDrawWidth = 0.8

        PrintRectangle(e, 15, 367, 755, 333, 0, 0)
        PDrawWidth = 0.4
        PrintLine(e, 75, 380, 75, 700)
        PrintLine(e, 550, 380, 550, 700)
        PrintLine(e, 630, 380, 630, 700)
        PrintLine(e, 675, 380, 675, 700)
        PDrawWidth = 0.8

        PrintRectangle(e, 15, 700, 755, 110, 0, 0)
        PrintLine(e, 460, 700, 460, 810)
        PDrawWidth = 0.4
        PrintLine(e, 15, 740, 460, 740)
        PrintLine(e, 163, 700, 163, 740)
        PrintLine(e, 311, 700, 311, 740)
        PrintLine(e, 460, 785, 770, 785)
        PrintLine(e, 630, 700, 630, 810)
        PDrawWidth = 0.8

        PrintRectangle(e, 20, 357, 742, 21, 0, 4)
        PDrawWidth = 0.5
        ' The footer line is printed in 5-point text, and the size is set back to 10 straight
        ' after.
        PFontSize = 5 : PrintText(e, "Copyright (2007) GarroNex Software 0890000000", 15, 1095, True) : PFontSize = 10
        ' The ">" markers sit in the left margin at x -4, level with the item header strip and the
        ' totals area.
        PrintText(e, ">", -4, 370, True)
        PrintText(e, ">", -4, 780, True)
        PFontName = "Times New Roman" : PForeColor = Color.Black  'Times New Roman
    End Sub

End Class
