' Draws one page of an order form into a print event: the optional letterhead and box frame, a
' centred heading, the order body, then a totals block, spare and code fields, a signature line,
' setup notes and a note that depends on status. When the body signals through Q = 0 that it ran
' past the page, the totals are replaced by "TOTAL ON NEXT PAGE" and pageNum is increased;
' otherwise pageNum goes back to 0. PrintcutformBoxs draws a fixed frame of rectangles and rules
' at set page coordinates. Font, size, colour and pen width are shared settings, so each one must
' be set before the draw calls it should affect.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class listForm
	Inherits System.Windows.Forms.Form
	
	
	
	
	Public Sub PrintSTDformData(ByVal e) 
		
		Dim status As String
		status = " "
		

		
		' An exportboxs value of 1 forces the letterhead and boxes whatever the setup flags say.
		If Val(CompSetup0.OprintLhead0) = 1 Or exportboxs = 1 Then
			PrintLetterhead(e)
		End If
		
		
		If Val(CompSetup0.OprintBox0) = 1 Or exportboxs = 1 Then
			PrintSTDformBoxs(e)
		End If
		
		
		PFontName = "Times New Roman"
		PFontSize = 16
		PFontBold = True
		PFontItalic = False
		PFontUnderline = False
		PForeColor = System.Drawing.Color.Black
		
        
        

        ' OrderStatus fills status with the label that later forms the "status Total" line.
        OrderStatus(status)
		
		
		Dim w As Integer
		
		w = TextWidth(e, Rub)
		' Centres the heading in a 250-unit span that starts at the header box's x, 5 units below
		' its top; for example w = 90 puts it 80 units in.
		printtext(e, Rub, Val(HEAD0(1).width0) + (250 - w) / 2, CInt(Val(HEAD0(1).height0)) + 5, True)
		' Q goes in as 810 and printOrderbody may change it; a result of 0 means the body
		' overflowed the page.
		Q = 810
		printOrderbody(e, status, Q)
		
		
		' Overflow is checked before P; the PageNext path skips the pageNum reset at PrintEnd, so
		' the increment carries over to the next page.
		If Q = 0 Then
			pageNum = pageNum + 1
			GoTo PageNext
		ElseIf P = 1 Then 
			GoTo PrintEnd
		End If
		
		' The totals block is printed only when printToT is 6.
		If printToT <> 6 Then
			GoTo XX5
		End If
		
		Dim top As Integer
		PFontSize = 12
		top = 850
		
		Dim txt As String
		txt = "Ex-" & taxL & " Total"
		PrintText(e, txt, 625, top, False)
		' The ex-tax figure is derived, e.g. invTotal 110 and invtaxtot 10 give 100.
		txt = Format(Val(IvTopRec0.invTotal0) - Val(IvTopRec0.invtaxtot0), "currency")
		PrintText(e, txt, 768, top, False)
		top = top + 26
		
		txt = taxL & " Total"
		PrintText(e, txt, 625, top, False)
		txt = Format(Val(IvTopRec0.invtaxtot0), "currency")
		PrintText(e, txt, 768, top, False)
		top = top + 26
		
		txt = "Total With " & taxL
		PrintText(e, txt, 625, top, False)
		txt = Format(Val(IvTopRec0.invTotal0), "currency")
		PrintText(e, txt, 768, top, False)
		top = top + 26
		
		
		If Val(IvTopRec0.PartPaid0) <> 0 Or IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "C" Then
			
			' For P or C the whole total counts as filled or credited, so outstanding is printed
			' as zero.
			If IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "C" Then
				If IvTopRec0.Stat0 = "P" Then
					txt = "Filled Amount"
					printtext(e, txt, 625, top, False)
				End If
				If IvTopRec0.Stat0 = "C" Then
					txt = "Credited Amount"
					printtext(e, txt, 625, top, False)
				End If
				
				txt = Format(Val(IvTopRec0.invTotal0), "currency")
				printtext(e, txt, 768, top, False)
				top = top + 25
				
				txt = "Outstanding Total "
				printtext(e, txt, 625, top, False)
				txt = Format(0, "currency")
				printtext(e, txt, 768, top, False)
			Else
				
				' For any status other than N, D or R no label is printed here, only the part-paid
				' amount.
				If IvTopRec0.Stat0 = "N" Or IvTopRec0.Stat0 = "D" Then
					txt = "Filled Amount"
					printtext(e, txt, 625, top, False)
				End If
				If IvTopRec0.Stat0 = "R" Then
					txt = "Credited Amount"
					printtext(e, txt, 625, top, False)
				End If
				
				txt = Format(Val(IvTopRec0.PartPaid0), "currency")
				printtext(e, txt, 768, top, False)
				top = top + 25
				
				txt = status & " Total "
				
				printtext(e, txt, 625, top, False)
				' Outstanding is total minus part paid, e.g. 110 - 40 = 70.
				txt = Format(Val(IvTopRec0.invTotal0) - Val(IvTopRec0.PartPaid0), "currency")
				printtext(e, txt, 768, top, False)
				
			End If
			
		Else
			
			' PartPaid0 evaluates to 0 on this branch, so the outstanding figure equals invTotal;
			' the skipped row keeps it level with the paid layout.
			top = top + 25
			
			txt = status & " Total "
			
			printtext(e, txt, 625, top, False)
			txt = Format(Val(IvTopRec0.invTotal0) - Val(IvTopRec0.PartPaid0), "currency")
			printtext(e, txt, 768, top, False)
			
		End If
		
		
XX5: 
		
		Dim x As Integer
		
		
		PFontSize = 10
		' top is reset to 860 whether or not the totals rows were printed.
		top = 860
		
		If CompSetup0.OPrintSpare0 = "1" And Trim(IvTopRec0.spare10) <> "" Then
			' Centres each caption and value in a 140-unit column starting at 15 (spare) or 160
			' (code); a text 60 wide gives x = 40.
			x = (140 - Printing.TextWidth(e, Trim(AllSetup0.OrdSpareName0))) / 2
			PrintText(e, Trim(AllSetup0.OrdSpareName0), 15 + x, top, True)
			x = (140 - Printing.TextWidth(e, Trim(IvTopRec0.spare10))) / 2
			PrintText(e, Trim(IvTopRec0.spare10), 15 + x, top + 16, True)
		End If
		
		If CompSetup0.OPrintCode0 = "1" And Trim(IvTopRec0.code0) <> "" Then
			
			x = (140 - Printing.TextWidth(e, Trim(AllSetup0.OrdCodeName0))) / 2
			PrintText(e, Trim(AllSetup0.OrdCodeName0), 160 + x, top, True)
			x = (140 - Printing.TextWidth(e, Trim(IvTopRec0.code0))) / 2
			PrintText(e, Trim(IvTopRec0.code0), 160 + x, top + 16, True)
		Else
			
		End If
		
		Printing.PFontBold = True

		
		If IvTopRec0.Stat0 = "N" Or IvTopRec0.Stat0 = "D" Then
			' Staff0 is used as an index into User0.
			txt = "Goods Ordered By - " & Trim(User0(Val(IvTopRec0.Staff0)).username0) & "  :  Signature."
			PrintText(e, txt, 18, 955, True)
		End If
		If IvTopRec0.Stat0 = "Q" Then
			txt = "P & A is Requested By - " & Trim(User0(Val(IvTopRec0.Staff0)).username0)
			PrintText(e, txt, 18, 955, True)
		End If
		If IvTopRec0.Stat0 = "R" Then
			txt = "Goods Returned By - " & Trim(User0(Val(IvTopRec0.Staff0)).username0) & "  :  Signature."
			PrintText(e, txt, 18, 955, True)
			PFontBold = False
		End If
		
		top = 895
		PFontSize = 10
		' Both setup notes wrap at 425 units from x 18, on fixed rows 895 and 920.
		TextLongprint(e, CompSetup0.ordnote10, 425, 18, top, 2, 12, 0)
		top = 920
		PFontSize = 10
		TextLongprint(e, CompSetup0.ordnote20, 425, 18, top, 2, 12, 0)
		
		Dim dueDay As Double
		PFontBold = True
		top = 985
		PFontSize = 10
		
		If IvTopRec0.Stat0 = "N" Or IvTopRec0.Stat0 = "D" Then
			
			' Builds an approximate day count from 360-day years and 30-day months plus the term;
			' "M" adds a full 30 days instead of the day of month, e.g. year 2, month 3, term 30,
			' day 10 gives 850.
			dueDay = Val(IvTopRec0.IYear0) * 360 + Val(IvTopRec0.IMonth0) * 30 + Val(IvTopRec0.term0)
			If IvTopRec0.md0 = "M" Then
				dueDay = dueDay + 30
			Else
				dueDay = dueDay + Val(IvTopRec0.IDay0)
			End If
			If todaynumber > dueDay Then
				TextLongprint(e, "NOTE: " & CompSetup0.OrdOverDueNote0, 425, 18, top, 2, 12, 0)
			Else
				TextLongprint(e, "NOTE: " & CompSetup0.notfillNote0, 425, 18, top, 2, 12, 0)
			End If
		End If
		
		If IvTopRec0.Stat0 = "Q" Then
			TextLongprint(e, "NOTE: " & "This is NOT an Order, only a Price and Availability request. ", 425, 18, top, 2, 12, 0)
		End If
		
		
		If IvTopRec0.Stat0 = "P" Then
			TextLongprint(e, "NOTE: " & CompSetup0.FilledNote0, 425, 18, top, 2, 12, 0)
		End If
		
		
		Printing.PFontBold = False
		
' Also reached directly when P = 1 after the body, skipping totals and notes.
PrintEnd: 
		PFontSize = 10
		PFontName = "Times New Roman"
		PFontBold = False
		PFontItalic = False
		
		pageNum = 0
		
		Exit Sub
PageNext: 
		
		txt = "TOTAL ON NEXT PAGE"
		printtext(e, txt, 470, 880, True)
		
	End Sub
	
	
	''' <summary>
	''' Draws the empty form frame: the header box at HEAD0(1)'s position, an address box, a six-row
	''' two-column grid, the item table with its column rules, the totals boxes, a dotted line at
	''' 765 and the lower boxes. Outer frames use pen width 0.8 and inner rules use 0.4.
	''' </summary>
	Public Sub PrintcutformBoxs(ByVal e) 
		
		
		' The colour is reset to black on both exit paths.
		If Val(CompSetup0.OblueBox0) = 1 Then PForeColor = System.Drawing.Color.RoyalBlue
		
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
		PrintRectangle(e, 15, 367, 755, 353, 0, 0)
		PDrawWidth = 0.4
		PrintLine(e, 75, 380, 75, 720)
		PrintLine(e, 550, 380, 550, 720)
		PrintLine(e, 630, 380, 630, 720)
		PrintLine(e, 675, 380, 675, 720)
		
		PDrawWidth = 0.8
		PrintRectangle(e, 460, 720, 310, 40, 0, 0)
		PrintLine(e, 630, 720, 630, 760)
		
		PDrawWidth = 0.8
		PrintRectangle(e, 20, 357, 742, 21, 0, 4)
		
		PDrawWidth = 0.4
		PrintdotLine(e, 15, 765, 800, 765)
		
		PDrawWidth = 0.8
		PrintRectangle(e, 15, 770, 430, 110, 0, 5)
		PDrawWidth = 0.4
		
		PrintLine(e, 15, 810, 445, 810)
		PrintLine(e, 158, 770, 158, 810)
		PrintLine(e, 301, 770, 301, 810)
		
		PDrawWidth = 0.8
		PrintRectangle(e, 460, 770, 310, 110, 0, 0)
		
		PDrawWidth = 0.4
		PrintLine(e, 460, 855, 770, 855)
		PrintLine(e, 630, 770, 630, 880)
		
		PDrawWidth = 0.8
		PrintRectangle(e, 15, 995, 430, 90, 0, 5)
		PrintRectangle(e, 460, 995, 310, 90, 0, 0)
		
		PDrawWidth = 0.5
		PFontSize = 5
		printtext(e, "Copyright (2007) GarroNex Software 0890000000", 0, 1095, True)
		' The handler covers only the marker glyphs; if drawing with Wingdings fails, ">" is drawn
		' in Times New Roman at both marker positions.
		On Error GoTo Err_printtext
		
		PFontSize = 12
		PFontName = "Wingdings"
		printtext(e, "#", -4, 753, True)
		
		PFontSize = 10
		PFontName = "Times New Roman"
		printtext(e, ">", -4, 370, True)
		PForeColor = System.Drawing.Color.Black
		Exit Sub
Err_printtext: 
		
		PFontName = "Times New Roman"
		printtext(e, ">", -4, 753, True)
		printtext(e, ">", -4, 370, True)
		PForeColor = System.Drawing.Color.Black
		
	End Sub
End Class
