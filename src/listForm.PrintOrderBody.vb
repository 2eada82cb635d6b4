' Prints an order document onto a page through the PrintText, PrintLine and PrintRectangle
' helpers, reading the order from the shared IvTopRec0 header record and the ivlist0 line array.
' printOrderbody fills in the text: it stamps and saves the order, then prints the address,
' supplier contacts, the summary values, the column headings and as many item lines as fit. The
' flag P picks the layout: 0 prints prices, 1 prints part numbers and bin locations.
' PrintSTDformBoxs draws the fixed boxes and rules at the coordinates the text is placed against.
' Font settings and the line counter J are shared fields, so each routine leaves state that later
' printing relies on.
Imports C1.Win.C1Spell
Imports RareFind.DigitalDocumentCreation
Imports RareFind.DigitalDocumentCreation.PrinterFonts
Imports RareFind.DigitalDocumentCreation.Printing
Imports RareFind.DigitalDocumentCreation.PrintTables
Imports System.io

Partial Public Class listForm
    Inherits Form



#Region " Code Produces printing for order body of formula "


    ''' <summary>
    ''' J is never reset here, so each call resumes after the last item printed. When the page fills
    ''' before the list ends, bottom is set to 0 so the caller can see, through the ByRef argument,
    ''' that more lines remain.
    ''' </summary>
    Private Sub printOrderbody(ByVal e As Object, ByVal ivname As String, ByRef bottom As Integer)
        '**************************************************************************************
        '* show order Body 
        '*
        '*
        '**************************************************************************************
        On Error GoTo eRRHAND

        'check date false pass if printed or emailed already set 

        If ordTopForm.YesPrintedCk.Checked = False And ordTopForm.YesEmailedCk.Checked = False Then
            IvTopRec0.IDay0 = dateday0
            IvTopRec0.IMonth0 = datemonth0
            IvTopRec0.IYear0 = dateyear0

            ordTopForm.DayBox.Text = Trim$(IvTopRec0.IDay0)
            ordTopForm.MonBox.Text = Trim$(IvTopRec0.IMonth0)
            ordTopForm.YearBox.Text = Trim$(IvTopRec0.IYear0)
        End If

        'mark as printed at print time
        If P = 0 Then
            ordTopForm.YesPrintedCk.Checked = True
            IvTopRec0.printStat0 = "1"
        End If
        saveOrder(IvTopRec0.IPre0, Val(IvTopRec0.recordnum0))
        '#################################
        'print Order Titles 
        '*************************************

        'change theses 24dec
        Dim X As Integer = 5
        Dim ref As String
        Dim filename0 As String
        Dim Y As Integer = 225
        PFontSize = 12
        PFontName = "Times New Roman"
        PFontBold = False
        PFontItalic = False

        '**************************************
        '- 'print who to box
        '**************************************
        Y = Y + 15
        ref = "To: "
        PrintText(e, ref, 65, Y, True)
        If Trim$(IvTopRec0.first0) = "" Then
            ref = Trim$(IvTopRec0.name0)
            PrintText(e, ref, 100, Y, True)
        Else
            ref = Trim$(IvTopRec0.first0) & "  " & Trim$(IvTopRec0.name0)
            PrintText(e, ref, 100, Y, True)
        End If

        ' 20 feb line for contact
        If Trim$(IvTopRec0.contact0) <> "" Then
            Y = Y + 18
            ref = Trim$(IvTopRec0.contact0)
            PrintText(e, ref, 100, Y, True)
        End If

        Y = Y + 18
        ' The P = 1 layout prints only the name and contact, with no address lines.
        If P = 1 Then
            GoTo parts
        End If

        ' add2tag0 of 0 prints the main address; any other value prints the D-prefixed second
        ' address.
        If Val(IvTopRec0.add2tag0) = 0 Then
            ref = Trim$(IvTopRec0.add0)
            PrintText(e, ref, 100, Y, True)
            Y = Y + 18
            ref = Trim$(IvTopRec0.city0) & "  " & Trim$(IvTopRec0.post0)
            PrintText(e, ref, 100, Y, True)
        Else
            ref = Trim$(IvTopRec0.Dadd0)
            PrintText(e, ref, 100, Y, True)
            Y = Y + 18
            ref = Trim$(IvTopRec0.Dcity0) & "  " & Trim$(IvTopRec0.Dpost0)
            PrintText(e, ref, 100, Y, True)
        End If

parts:

        'print sender whos sending
        '*************************************
        Y = 337
        X = 25
        PFontSize = 10
        ' X moves on only after a number is printed, so an empty field closes the gap. With no
        ' phone, the fax starts at 25 instead of 205; the mobile lands at 25, 165, 205 or 345.
        If Trim$(IvTopRec0.ph0) <> "" Then
            ref = "Supplier Ph " & Trim$(IvTopRec0.ph0)
        PrintText(e, ref, X + 6, Y, True)
        X = X + 180
        End If
        If Trim$(IvTopRec0.fax0) <> "" Then
            ref = "Fax " & Trim$(IvTopRec0.fax0)
            PrintText(e, ref, X, Y, True)
        X = X + 140
        End If
        If Trim$(IvTopRec0.MOB0) <> "" Then
            ref = "Mob " & Trim$(IvTopRec0.MOB0)
            PrintText(e, ref, X, Y, True)
        End If

        '#################################
        'Print summary loop
        ' print serial number box
        PFontSize = 11
        ' The summary values sit in the table drawn by PrintSTDformBoxs, whose rows are 25 apart
        ' from 200 down to 350. Labels go at 500 and values at 645, just right of its divider at
        ' 630. So the tax number at 329 lands in the last row, 325 to 350.
        ref = "Page" & Str(pageNum)
        PrintText(e, ref, 15, 205, True)
        'serial
        ref = ivname & " No."
        PrintText(e, ref, 500, 204, True)
        ref = IvTopRec0.IPre0 & Trim$(IvTopRec0.recordnum0)
        PrintText(e, ref, 645, 204, True)

        'order
        ref = ivname & " Date"
        PrintText(e, ref, 500, 229, True)
        ref = IvTopRec0.IDay0 & datedash0 & IvTopRec0.IMonth0 & datedash0 & IvTopRec0.IYear0

        PrintText(e, ref, 645, 229, True)

        '10 oct
        If Trim$(custrec0.credact0) <> "" Then
            ref = "Account Number"
            PrintText(e, ref, 500, 254, True)
            PrintText(e, custrec0.credact0, 645, 254, True)
        Else
            ref = "Supplier Number"
            PrintText(e, ref, 500, 254, True)
            PrintText(e, IvTopRec0.Actnum0, 645, 254, True)
        End If


        'job 
        ref = "Job Number"
        PrintText(e, ref, 500, 279, True)
        ref = Trim$(IvTopRec0.job0)
        PrintText(e, ref, 645, 279, True)

        'Reference
        ref = "Reference Number"
        PrintText(e, ref, 500, 304, True)
        ref = Trim$(IvTopRec0.order0)
        PrintText(e, ref, 645, 304, True)
        'tax
        If Trim$(IvTopRec0.taxnum0) <> "" Then
            ref = "Sales Tax Number"
            PrintText(e, ref, 500, 329, True)
            ref = Trim$(IvTopRec0.taxnum0)
            PrintText(e, ref, 645, 329, True)
        End If

        'print headings 1, 2, titles, print titles
        '********************************************
        PFontSize = 10
        ref = "Qty."
        PrintText(e, ref, 30, 360, True)
        ref = "Description"
        PrintText(e, ref, 210, 360, True)

        ' The heading x positions match the body column rules at 75, 550, 630 and 675.
        If P = 1 Then
            ref = "Part Number"
            PrintText(e, ref, 550, 360, True)
            ref = "Bin Loc."
            PrintText(e, ref, 690, 360, True)
        Else
            ref = "Unit ExPrice"
            PrintText(e, ref, 550, 360, True)
            PrintText(e, taxL, 640, 360, True)
            ' The OprintExTax0 setting picks both this heading and whether each line shows the
            ' ex-tax or the tax-inclusive total.
            If CompSetup0.OprintExTax0 = "1" Then
                ref = "Ex Total"
                PrintText(e, ref, 690, 360, True)
            Else
                ref = "Total"
                PrintText(e, ref, 700, 360, True)
            End If
        End If

        PFontSize = 10
        Y = 385
        Dim descWidth As Integer = 470

        '**************************************
        'print loop 
        '**************************************
        While J <> CInt(Val(IvTopRec0.PageLen0))

            ' Lines run from J + 1 up to PageLen0, read as an integer.
            J = J + 1

            PrintText(e, ivlist0(J).Qty0, 73, Y, False)   'qty
            TaxPer = Val(ivlist0(J).tax0)
            cost = Val(ivlist0(J).cost0)      'extended cost
            ' For example, a cost of 20 with tax0 "15" gives a tax of 3. With qty 2, B is 40 in
            ' the CY/CF format and D is 46 in currency format.
            tax = cost * (TaxPer / 100)
            nogst = Val(ivlist0(J).TaxBeforMarkup0)
            qty = Val(ivlist0(J).Qty0)
            ' A blank or non-numeric quantity counts as 1, while a literal "0" stays 0. So "abc"
            ' gives totals for one unit and "0" gives zero totals.
            If qty = 0 And Trim$(ivlist0(J).Qty0) <> "0" Then qty = 1
            A = CY & Format$(cost, CF)     'unit cost
            B = CY & Format$(cost * qty, CF)
            C = Format$(tax, "0.00")
            D = Format$((cost + tax) * qty, "c")

            ' Orders whose total is 100000 or more in magnitude print their price columns at size
            ' 9 so wider figures fit. The size goes back to 10 before the description.
            If Math.Abs(Val(IvTopRec0.invTotal0)) < 100000 Then PFontSize = 10 Else PFontSize = 9
            'YesPrintUnexPrice
            If printToT = 6 And P = 0 Or Mid(ivlist0(J).partnum0, 1, 1) = "-" And P = 0 Then
                ' Lines with zero cost print no price columns at all.
                If Val(ivlist0(J).cost0) <> 0 Then
                    PrintText(e, A, 630, Y, False)    'unit cost
                    ' OPrintTaxPrice0 = "1" prints the tax amount. Otherwise the line's tax rate
                    ' prints as a percentage.
                    If CompSetup0.OPrintTaxPrice0 = "1" Then
                        PrintText(e, C, 675, Y, False)
                    Else
                        Dim TaxpercentRt As Double = Val(ivlist0(J).tax0)
                        PrintText(e, TaxpercentRt.ToString & "%", 670, Y, False)
                    End If
                    If CompSetup0.OprintExTax0 = "1" Then
                        PrintText(e, B, 768, Y, False)
                    Else
                        PrintText(e, D, 768, Y, False)
                    End If
                End If    'end cost <> ""
            Else

                '**************************************
                'print product number in recordnum thru file
                '/***************************************
                If P = 1 Then
                    ' loadone fills partrec0 from the line's .Pbf file at recordNum0, and the part
                    ' number printed comes from that record, not from the line. This happens only
                    ' when a file name is set and the record number is positive.
                    If Trim$(ivlist0(J).FileName0) <> "" And CInt(Val(ivlist0(J).recordNum0)) > 0 Then
                        filename0 = Trim$(ivlist0(J).FileName0)

                        loadone(filename0 & ".Pbf", 0, Val(ivlist0(J).recordNum0), 1, 416)
                        PrintText(e, partrec0.partnum0, 550, Y, True)

                    End If
                    PrintText(e, ivlist0(J).bin0, 768, Y, False)
                End If
            End If  ' cost <>"0"
            '**************************************
            'print description and part number
            '**************************************
            PFontSize = 10
            ' Rows with a file name, or with a part number starting with ">", print only their
            ' name. Other rows print the part number and name run together.
            If CompSetup0.OprintNoPart0 = "1" Then      'prints no partnumbers on order for formula
                If Trim$(ivlist0(J).FileName0) <> "" Or Mid(ivlist0(J).partnum0, 1, 1) = ">" Then  'partnumberisnoecategory
                    Rub = RTrim$(ivlist0(J).partname0)
                    TextLongprint(e, Rub, descWidth, 80, Y, 2, 12, 0)
                Else        'print Description 
                    Rub = RTrim$(ivlist0(J).partnum0 & ivlist0(J).partname0)
                    TextLongprint(e, Rub, descWidth, 80, Y, 2, 12, 0)
                End If
            Else
                If Trim$(ivlist0(J).FileName0) <> "" Or Mid(ivlist0(J).partnum0, 1, 1) = ">" Then  'partnumberisnoecategory

                    ' The part number gets its own column only when it is narrower than 100. The
                    ' description then starts 100 further right and is 100 narrower, so it still
                    ' ends at the column divider at 550 (80 + 470 = 180 + 370).
                    If CompSetup0.OColumnPart0 = "1" And TextWidth(e, RTrim$(ivlist0(J).partnum0)) < 100 Then

                        PrintText(e, ivlist0(J).partnum0, 80, Y, True)
                        TextLongprint(e, RTrim$(ivlist0(J).partname0), descWidth - 100, 180, Y, 2, 12, 0)
                    Else
                        '1 dec number to long
                        rub = RTrim$(Trim$(ivlist0(J).partnum0) & "  " & ivlist0(J).partname0)
                        TextLongprint(e, rub, descWidth, 80, Y, 2, 12, 180)
                    End If

                Else        'print Description
                    rub = RTrim$(ivlist0(J).partnum0 & ivlist0(J).partname0)
                    TextLongprint(e, rub, descWidth, 80, Y, 2, 12, 0)
                End If  ' end if is a catagory
            End If  'end not print no part number 

            PFontBold = False

            ' This adds a 4-unit gap below each row.
            Y = Y + 4
            ' The page break is taken only while lines remain, so a list that ends exactly at the
            ' bottom does not set bottom to 0.
            If Y > bottom And J < CInt(Val(IvTopRec0.PageLen0)) Then
                bottom = 0
                Exit Sub
            End If
        End While

        Exit Sub

eRRHAND:
        ' Any runtime error in the routine shows this message and stops the rest of the page.
        MsgBox("An error Printing was made")
        Exit Sub

    End Sub
#End Region

#Region "Code to draw Forms printing black and white"
    Public Sub PrintSTDformBoxs(ByVal e As Object)
        'draw main box lines for title, size, orientation
        'set blue as back print
        If Val(CompSetup0.OblueBox0) = 1 Then PForeColor = System.Drawing.Color.RoyalBlue

        PDrawWidth = 0.8

        ' The serial box is placed from the first HEAD0 entry's width and height, shifted 5 left.
        PrintRectangle(e, Val(HEAD0(1).width0) - 5, Val(HEAD0(1).height0), 260, 34, 0, 5) ' serial box
        'start 'text box for note format OK
        PrintRectangle(e, 15, 225, 455, 100, 0, 5)

        'start 'summary table
        PrintRectangle(e, 485, 200, 285, 150, 0, 0)
        ' These rules split the summary table, which runs from 200 to 350, into six rows of 25.
        ' The vertical rule at 630 separates the labels from the values.
        PDrawWidth = 0.4
        PrintLine(e, 485, 225, 770, 225)
        PrintLine(e, 485, 250, 770, 250)
        PrintLine(e, 485, 275, 770, 275)
        PrintLine(e, 485, 300, 770, 300)
        PrintLine(e, 485, 325, 770, 325)
        PrintLine(e, 630, 200, 630, 350)

        'start body
        PDrawWidth = 0.8
        ' The body box spans x 15 to 770 and y 367 to 845. Its column rules start at 380, below
        ' the title box drawn at 357.
        PrintRectangle(e, 15, 367, 755, 478, 0, 0)
        'shows body produce more then one sheet prints more info can have 
        'decreased body size aswell
        'start lines
        PDrawWidth = 0.4
        PrintLine(e, 75, 380, 75, 845)
        PrintLine(e, 550, 380, 550, 845)
        PrintLine(e, 630, 380, 630, 845)
        PrintLine(e, 675, 380, 675, 845) 'add 8 jan

        PDrawWidth = 0.8
        PrintRectangle(e, 20, 357, 742, 21, 0, 4)  'title box start

        'star box for order office stamp office stamp and line below
        PrintRectangle(e, 460, 845, 310, 130, 0, 0)
        ' order total summary box
        PDrawWidth = 0.4
        PrintLine(e, 460, 871, 770, 871)
        PrintLine(e, 460, 897, 770, 897)
        PrintLine(e, 460, 923, 770, 923)
        PrintLine(e, 460, 949, 770, 949)
        PrintLine(e, 630, 845, 630, 975)

        PDrawWidth = 0.8
        PrintRectangle(e, 15, 855, 430, 117, 0, 5)

        PDrawWidth = 0.4
        ' part of signature
        PrintLine(e, 15, 895, 445, 895)
        ' These two rules split the top band, 855 to 895, of the box starting at x 15 into three
        ' cells about 143 wide.
        PrintLine(e, 158, 855, 158, 895)
        PrintLine(e, 301, 855, 301, 895)
        PDrawWidth = 0.5
        'print signature form
        Dim ref As String

        ' The footer text is printed at size 5 near the bottom edge at y 1095.
        PFontSize = 5
        ref = "Copyright (2007) GarroNex Software 08 5550 0100"
        PrintText(e, ref, 0, 1095, True)
        'print table symbols
        PFontSize = 10
        ref = ">"
        ' Small ">" marks are printed at the left margin at y 370 and y 780.
        PrintText(e, ref, -4, 370, True)

        ref = ">"
        PrintText(e, ref, -4, 780, True)
        ' The font name, black color and size 8 are left set for whatever prints next.
        PFontName = "Times New Roman"
        PForeColor = System.Drawing.Color.Black
        PFontSize = 8

    End Sub
#End Region


End Class
