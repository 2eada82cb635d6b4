' Builds the HTML body of an emailed order document from the shared order header (IvTopRec0), its
' line items (ivlist0), customer and setup records, and returns it as one string. A single
' HTMLMake instance collects the output as a series of tables: logo banner, status title, address
' and reference block, item grid, and totals with notes. The choice made in the opening price
' prompt, kept in printToT, decides whether money values are written or left blank. The order
' status letter in Stat0 selects the notes, the signature line and which total rows appear.
Imports RareFind.DigitalDocumentCreation

Partial Public Class listForm
    Inherits System.Windows.Forms.Form

    Public Function GetHTMLMessage() As String

        Dim HTM As New HTMLProducer.HTMLMake
        Dim dueDay As Double
        Dim status As String
        ' Any runtime error, such as a missing array entry or setup field, moves on to the next
        ' statement, so the method still returns whatever HTML was built rather than raising.
        On Error Resume Next


        ' 6 is the Yes result of MsgBox, so prices are shown unless the prompt below is raised and
        ' the user answers No.
        printToT = 6
        If CompSetup0.OAskAmounts0 = "1" Or IvTopRec0.Stat0 = "Q" Then
            printToT = MsgBox("Do you wish to show item Prices on Order?" & Chr(13) & Chr(13) & _
"Note this message can be turned off in setup", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Email Order")
        End If
        HTM.StartTable(HTMLProducer.HTMLTableBorderStyle.None)
        HTM.ColumnHeaderWidths(New Integer() {100, 0})
        HTM.ColumnHeaderAlignments(New HTMLProducer.HTMLColumnAlignment() {HTMLProducer.HTMLColumnAlignment.Center, HTMLProducer.HTMLColumnAlignment.Center})
        HEAD0(0).textdata0 = "lheadpic.jpg"
        HEAD0(0).width0 = "650"
        HEAD0(0).height0 = "165"
        ' If the logo file is missing under NetPath, a small white image is used instead so the
        ' banner table keeps a valid image.
        If System.IO.File.Exists(NetPath & Trim(HEAD0(0).textdata0)) = False Then
            HEAD0(0).textdata0 = "white.jpg"
            HEAD0(0).width0 = "360"
            HEAD0(0).height0 = "10"
        End If

        ' With no network path the existence check above looked for the bare file name, and the
        ' image link is built from the current directory instead.
        If NetPath = "" Then
            HTM.TableHeaderCaptions(New String() {HTM.HTMLImageLink(CurDir() & "\" & Trim(HEAD0(0).textdata0)), ""})
        Else
            HTM.TableHeaderCaptions(New String() {HTM.HTMLImageLink(NetPath & Trim(HEAD0(0).textdata0)), ""})
        End If
        HTM.EndTable()


        HTM.StartTable(HTMLProducer.HTMLTableBorderStyle.Solid)
        HTM.ColumnHeaderWidths(New Integer() {25, 50, 25})
        HTM.ColumnHeaderAlignments(New HTMLProducer.HTMLColumnAlignment() {HTMLProducer.HTMLColumnAlignment.Center, HTMLProducer.HTMLColumnAlignment.Center, HTMLProducer.HTMLColumnAlignment.Center})

        status = " "
        ' status starts as a single space and is used as the title and as the prefix of the
        ' number, date and total labels below.
        OrderStatus(status)
        HTM.TableHeaderCaptions(New String() {" ", HTM.HTMLSpecialFontString(status, "Arial", 4, HTMLProducer.HTMLFontStyle.Strong), " "})

        HTM.EndTable()
        HTM.FontSize() = 1
        HTM.WriteSpace()
        Rub = HTM.HTML
        HTM.FontSize() = 2
        HTM.FontName() = "Arial"

        HTM.StartTable(HTMLProducer.HTMLTableBorderStyle.None)
        HTM.ColumnHeaderWidths(New Integer() {5, 50, 25, 20})
        HTM.ColumnHeaderAlignments(New HTMLProducer.HTMLColumnAlignment() {HTMLProducer.HTMLColumnAlignment.Left, HTMLProducer.HTMLColumnAlignment.Left, HTMLProducer.HTMLColumnAlignment.Right, HTMLProducer.HTMLColumnAlignment.Left})
        ' The document number is the order prefix followed by the trimmed record number, labelled
        ' with the status text.
        HTM.TableAddInlineRow(New String() {"To:", _
        "  ", status & " No.= ", IvTopRec0.IPre0 & Trim(IvTopRec0.recordnum0)})
        If Trim(IvTopRec0.first0) = "" Then
            Rub = Trim(IvTopRec0.name0)
        Else
            Rub = Trim(IvTopRec0.first0) & "  " & Trim(IvTopRec0.name0)
        End If
        HTM.TableAddInlineRow(New String() {" ", _
                    Rub, status & " Date = ", IvTopRec0.IDay0 & datedash0 & IvTopRec0.IMonth0 & datedash0 & IvTopRec0.IYear0})
        ' A non-blank customer credit account is shown in preference to the supplier number stored
        ' on the order.
        If Trim(custrec0.credact0) <> "" Then

            HTM.TableAddInlineRow(New String() {" ", Trim(IvTopRec0.contact0), _
                                                            "Account No. = ", Trim(custrec0.credact0)})

        Else
            HTM.TableAddInlineRow(New String() {" ", Trim(IvTopRec0.contact0), _
                        "Supplier No. = ", Trim(IvTopRec0.Actnum0)})
        End If
        ' A nonzero add2tag0 switches the block to the D-prefixed delivery address fields; the
        ' same test picks the matching city and postcode below.
        If Val(IvTopRec0.add2tag0) = 0 Then
            Rub = Trim(IvTopRec0.add0)
        Else
            Rub = Trim(IvTopRec0.Dadd0)
        End If
        If Trim(IvTopRec0.order0) <> "" Then
            HTM.TableAddInlineRow(New String() {" ", Rub, _
                     "Reference Number = ", IvTopRec0.order0})
        Else
            HTM.TableAddInlineRow(New String() {" ", Rub, _
                     "  ", " "})
        End If
        If Val(IvTopRec0.add2tag0) = 0 Then
            Rub = Trim(IvTopRec0.city0) & "  " & Trim(IvTopRec0.post0)
        Else
            Rub = Trim(IvTopRec0.Dcity0) & "  " & Trim(IvTopRec0.Dpost0)
        End If
        ' The spare field row appears only when setup enables it and the order has a value;
        ' otherwise an empty row keeps the block height.
        If CompSetup0.OPrintSpare0 = "1" And Trim(IvTopRec0.spare10) <> "" Then
            HTM.TableAddInlineRow(New String() {" ", Rub & IvTopRec0.MOB0, _
                            AllSetup0.OrdSpareName0 & " = ", IvTopRec0.spare10})
        Else
            HTM.TableAddInlineRow(New String() {" ", Rub, _
                         "  ", " "})
        End If
        If CompSetup0.OPrintCode0 = "1" And Trim(IvTopRec0.code0) <> "" Then
            HTM.TableAddInlineRow(New String() {" ", "Ph." & IvTopRec0.ph0, _
                        AllSetup0.OrdCodeName0 & " = ", IvTopRec0.code0})
        End If
        If Trim(IvTopRec0.taxnum0) <> "" Then

            HTM.TableAddInlineRow(New String() {" ", Trim(custrec0.email0), _
                                "Sales Tax No. = ", IvTopRec0.taxnum0})

        Else
            HTM.TableAddInlineRow(New String() {" ", Trim(custrec0.email0), " ", " "})

        End If

        HTM.EndTable()
        HTM.FontSize() = 1
        HTM.WriteSpace()
        HTM.FontSize() = 2
        HTM.FontName = "Times New Roman"
        HTM.StartTable(HTMLProducer.HTMLTableBorderStyle.Solid)

        HTM.ColumnHeaderWidths(New Integer() {10, 56, 14, 6, 14})

        HTM.TableHeaderCaptions(New String() {HTM.HTMLSpecialFontString(" Qty ", "Arial", 2, HTMLProducer.HTMLFontStyle.Strong), _
        HTM.HTMLSpecialFontString(" Description", "Arial", 2, HTMLProducer.HTMLFontStyle.Strong), _
        HTM.HTMLSpecialFontString("Unit Ex ", "Arial", 2, HTMLProducer.HTMLFontStyle.Strong), _
        HTM.HTMLSpecialFontString(taxL & " ", "Arial", 2, HTMLProducer.HTMLFontStyle.Strong), _
        HTM.HTMLSpecialFontString("Total ", "Arial", 2, HTMLProducer.HTMLFontStyle.Strong)})

        HTM.ColumnHeaderAlignments(New HTMLProducer.HTMLColumnAlignment() {HTMLProducer.HTMLColumnAlignment.Left, HTMLProducer.HTMLColumnAlignment.Left, HTMLProducer.HTMLColumnAlignment.Right, _
                                                HTMLProducer.HTMLColumnAlignment.Right, HTMLProducer.HTMLColumnAlignment.Right})
        J = 0
        ' Only the first PageLen0 entries of ivlist0 are rendered, starting at index 1; a blank or
        ' zero PageLen0 writes an empty item table.
        For J = 1 To Val(IvTopRec0.PageLen0)

            TaxPer = Val(ivlist0(J).tax0)
            cost = Val(ivlist0(J).cost0)
            ' For example, cost 20 at 15 percent gives tax 3, and with qty 2 the line total D is
            ' (20 + 3) * 2 = 46.
            tax = cost * (TaxPer / 100)
            nogst = Val(ivlist0(J).TaxBeforMarkup0)
            qty = Val(ivlist0(J).Qty0)
            ' Val returns 0 for blank or non-numeric text, so only a quantity literally entered as
            ' 0 stays zero; anything else that parses to 0 counts as one unit.
            If qty = 0 And Trim(ivlist0(J).Qty0) <> "0" Then qty = 1
            A = CY & Format(cost, CF)
            B = CY & Format(cost * qty, CF)
            C = Format(tax, "0.00")
            D = Format((cost + tax) * qty, "c")
            ' Lines with an attached file or a part number starting with ">" show the trimmed
            ' number and name separately, or the name only if setup hides part numbers; other
            ' lines join the raw fields untrimmed.
            If Trim(ivlist0(J).FileName0) <> "" Or Mid(ivlist0(J).partnum0, 1, 1) = ">" Then
                If CompSetup0.OprintNoPart0 = "1" Then
                    Rub = Trim(ivlist0(J).partname0)
                Else
                    Rub = Trim(ivlist0(J).partnum0) & "  " & Trim(ivlist0(J).partname0)
                End If
            Else
                Rub = ivlist0(J).partnum0 & ivlist0(J).partname0

            End If
            ' The tax column shows the line's tax rate text as stored.
            C = Trim(ivlist0(J).tax0)

            ' When prices are declined, or the line has no cost, every money cell is blanked, but
            ' the quantity and description still print.
            If printToT <> 6 Then A = " " : B = " " : D = " " : C = " "
            If cost = 0 Then A = " " : B = " " : D = " " : C = " "

            HTM.TableAddInlineRow(New String() {Trim(ivlist0(J).Qty0), _
                             Rub, _
                             A, C, D})


        Next
        HTM.EndTable()
        HTM.WriteSpace()

        HTM.FontSize() = 2
        HTM.StartTable(HTMLProducer.HTMLTableBorderStyle.Solid)
        HTM.ColumnHeaderWidths(New Integer() {60, 20, 20})
        HTM.ColumnHeaderAlignments(New HTMLProducer.HTMLColumnAlignment() {HTMLProducer.HTMLColumnAlignment.Left, HTMLProducer.HTMLColumnAlignment.Right, HTMLProducer.HTMLColumnAlignment.Right})
        Rub = " " : A = " "
        ' InStr also returns a positive value for an empty status, but the inner checks then
        ' assign no note.
        If InStr("ND", IvTopRec0.Stat0) > 0 Then
            ' Due day uses a 360-day year and 30-day months: year 1, month 2, term 14 and day 10
            ' give 360 + 60 + 14 + 10 = 444, or 360 + 60 + 14 + 30 = 464 when md0 is "M".
            dueDay = Val(IvTopRec0.IYear0) * 360 + Val(IvTopRec0.IMonth0) * 30 + Val(IvTopRec0.term0)
            If IvTopRec0.md0 = "M" Then
                dueDay = dueDay + 30
            Else
                dueDay = dueDay + Val(IvTopRec0.IDay0)
            End If
            ' Past the due day the overdue note is used, otherwise the not-yet-filled note;
            ' todaynumber must use the same 360/30 scale.
            If todaynumber > dueDay Then
                If IvTopRec0.Stat0 = "N" Or IvTopRec0.Stat0 = "D" Then A = BCaseF(CompSetup0.OrdOverDueNote0)
            Else
                If IvTopRec0.Stat0 = "N" Or IvTopRec0.Stat0 = "D" Then A = BCaseF(CompSetup0.notfillNote0)
            End If
        End If


        ' Filled and quote statuses override any note chosen above.
        If IvTopRec0.Stat0 = "P" Then A = BCaseF(CompSetup0.FilledNote0)
        If IvTopRec0.Stat0 = "Q" Then A = "This is NOT an Order, only a Price and Availability request. "

        C = " "
        ' The signer is looked up in User0 by the numeric staff field on the order.
        If IvTopRec0.Stat0 = "N" Or IvTopRec0.Stat0 = "D" Then C = "Goods Ordered By - " & Trim(User0(Val(IvTopRec0.Staff0)).username0)
        If IvTopRec0.Stat0 = "Q" Then C = "P & A is Requested By - " & Trim(User0(Val(IvTopRec0.Staff0)).username0)
        If IvTopRec0.Stat0 = "R" Then


            C = "Goods Returned By - " & Trim(User0(Val(IvTopRec0.Staff0)).username0)
            Printing.PFontBold = False


        End If
        If printToT = 6 Then Rub = " "

        ' The ex-tax figure is the invoice total minus the tax total, for example 115 minus 15
        ' gives 100; with prices declined Rub stays a blank.
        If printToT = 6 Then Rub = Format(Val(IvTopRec0.invTotal0) - Val(IvTopRec0.invtaxtot0), "currency")

        HTM.TableAddInlineRow(New String() {HTM.HTMLSpecialFontString("NOTES:", "Arial", 2, HTMLProducer.HTMLFontStyle.Strong), _
        "Ex-" & taxL & " Total =", HTM.HTMLSpecialFontString(Rub, "", 2, HTMLProducer.HTMLFontStyle.Strong)})

        If printToT = 6 Then Rub = Format(Val(IvTopRec0.invtaxtot0), "currency")

        ' The note is padded so Mid always has text, then its first letter is upper-cased and up
        ' to 59 more characters are lower-cased, turning "PLEASE CALL" into "Please call"; Trim
        ' removes the padding.
        B = UCase(Mid(CompSetup0.ordnote10 & " ", 1, 1)) & LCase(Mid(CompSetup0.ordnote10 & Space(60), 2, 60))
        HTM.TableAddInlineRow(New String() {Trim(B), taxL & " Total =", HTM.HTMLSpecialFontString(Rub, "", 2, HTMLProducer.HTMLFontStyle.Strong)})

        If printToT = 6 Then Rub = Format(Val(IvTopRec0.invTotal0), "currency")

        B = UCase(Mid(CompSetup0.ordnote20 & " ", 1, 1)) & LCase(Mid(CompSetup0.ordnote20 & Space(60), 2, 60))
        HTM.TableAddInlineRow(New String() {Trim(B), "Total With " & taxL & " =", HTM.HTMLSpecialFontString(Rub, "", 2, HTMLProducer.HTMLFontStyle.Strong)})

        ' Part-paid orders and filled or credited orders get a settled-amount row plus a
        ' remaining-amount row; the other statuses fall through to a single total row.
        If Val(IvTopRec0.PartPaid0) <> 0 Or IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "C" Then
            If IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "C" Then
                If printToT = 6 Then Rub = Format(Val(IvTopRec0.invTotal0), "currency")
                If IvTopRec0.Stat0 = "P" Then HTM.TableAddInlineRow(New String() {HTM.HTMLSpecialFontString(C, "", 2, HTMLProducer.HTMLFontStyle.Strong), _
                "Filled Amount =", HTM.HTMLSpecialFontString(Rub, "", 2, HTMLProducer.HTMLFontStyle.Strong)})
                If IvTopRec0.Stat0 = "C" Then HTM.TableAddInlineRow(New String() {HTM.HTMLSpecialFontString(C, "", 2, HTMLProducer.HTMLFontStyle.Strong), _
                "Credited Amount =", HTM.HTMLSpecialFontString(Rub, "", 2, HTMLProducer.HTMLFontStyle.Strong)})
                ' Filled and credited orders are treated as fully settled, so the unpaid amount is
                ' always zero.
                If printToT = 6 Then Rub = Format(0, "currency")
                HTM.TableAddInlineRow(New String() {A, "Unpaid Amount =", HTM.HTMLSpecialFontString(Rub, "", 2, HTMLProducer.HTMLFontStyle.Strong)})
            Else
                If printToT = 6 Then Rub = Format(Val(IvTopRec0.PartPaid0), "currency")
                If IvTopRec0.Stat0 = "N" Or IvTopRec0.Stat0 = "D" Then HTM.TableAddInlineRow(New String() {HTM.HTMLSpecialFontString(C, "", 2, HTMLProducer.HTMLFontStyle.Strong), _
                "Filled Amount =", HTM.HTMLSpecialFontString(Rub, "", 2, HTMLProducer.HTMLFontStyle.Strong)})
                If IvTopRec0.Stat0 = "R" Then HTM.TableAddInlineRow(New String() {HTM.HTMLSpecialFontString(C, "", 2, HTMLProducer.HTMLFontStyle.Strong), _
                "Credited Amount =", HTM.HTMLSpecialFontString(Rub, "", 2, HTMLProducer.HTMLFontStyle.Strong)})
                ' The remaining total is the invoice total less the part-paid amount, for example
                ' 200 minus 50 gives 150.
                If printToT = 6 Then Rub = Format(Val(IvTopRec0.invTotal0) - Val(IvTopRec0.PartPaid0), "currency")
                HTM.TableAddInlineRow(New String() {A, "Total =", HTM.HTMLSpecialFontString(Rub, "", 2, HTMLProducer.HTMLFontStyle.Strong)})
            End If

        Else
            If IvTopRec0.Stat0 = "N" Or IvTopRec0.Stat0 = "D" Then HTM.TableAddInlineRow(New String() {HTM.HTMLSpecialFontString(C, "", 2, HTMLProducer.HTMLFontStyle.Strong), _
                "Filled Amount =", HTM.HTMLSpecialFontString(Rub, "", 2, HTMLProducer.HTMLFontStyle.Strong)})
            If IvTopRec0.Stat0 = "R" Then HTM.TableAddInlineRow(New String() {HTM.HTMLSpecialFontString(C, "", 2, HTMLProducer.HTMLFontStyle.Strong), _
                "Credited Amount =", HTM.HTMLSpecialFontString(Rub, "", 2, HTMLProducer.HTMLFontStyle.Strong)})
            If IvTopRec0.Stat0 = "Q" Then HTM.TableAddInlineRow(New String() {HTM.HTMLSpecialFontString(C, "", 2, HTMLProducer.HTMLFontStyle.Strong), _
                " ", " "})


            ' With nothing part paid this row shows the full invoice total, labelled with the
            ' status text.
            If printToT = 6 Then Rub = Format(Val(IvTopRec0.invTotal0) - Val(IvTopRec0.PartPaid0), "currency")
            HTM.TableAddInlineRow(New String() {HTM.HTMLSpecialFontString(A, "", 2, HTMLProducer.HTMLFontStyle.Strong), _
            status & " Total =", HTM.HTMLSpecialFontString(Rub, "", 2, HTMLProducer.HTMLFontStyle.Strong)})

        End If
        HTM.EndTable()
        HTM.WriteSpace()
        HTM.FontSize() = 1
        HTM.WriteSpace()
        ' The footer is written in grey at the smallest font size.
        HTM.WriteLine(HTM.HTMLSpecialFontString("<font color=#c0c0c0> Copyright Sample Software 0300000000", "Times New Roman", 0, HTMLProducer.HTMLFontStyle.Normal))

        ' Returns everything accumulated in the producer since it was created, including the title
        ' and address tables.
        GetHTMLMessage = HTM.HTML

    End Function


End Class
