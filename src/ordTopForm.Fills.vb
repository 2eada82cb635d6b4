' Fills a stored order from two buttons: one receives only the quantities entered per line (or
' ALL), the other receives everything still outstanding. Each handler reloads the order header,
' refuses closed or fully paid orders, sets a lock tag on the stored record, and totals cost plus
' tax for the received units, keeping freight lines apart. A category dialog and then a payment
' dialog decide whether to go on, and cancelling clears the lock. On going ahead, the category is
' saved to the customer record, received quantities are folded into totals, stock is adjusted in
' two passes, and the order is saved unlocked with updated status.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Win32

Partial Public Class ordTopForm
    Inherits System.Windows.Forms.Form
	Private Sub PartFillBut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PartFillBut.Click

		Dim sum As Decimal
		' Reads the header fresh from file so the status and lock checks use what is stored, not
		' what the form holds.
		loadone(Pre & "OrdTop.iv4", InvEndi, InvNumber, 20, IvTopLn)

		' InStr returns 1 for an empty status as well, so a blank status is refused along with P,
		' C and D.
		If InStr("PCD", IvTopRec0.Stat0) > 0 Then
			MsgBox("Order Status must be [Order] or [Return Action] to Part Fill or Part Credit .", MsgBoxStyle.Critical, "Part Fill Order")
		Else
			' Blocks orders with nothing outstanding, for example total 100.00 with 100.00 already
			' part paid.
			If Val(IvTopRec0.invTotal0) - Val(IvTopRec0.PartPaid0) = 0 Then
				MsgBox("Zero Total Orders can not be Filled to Creditors Or ledger . ", MsgBoxStyle.Critical, "Orders")
			Else
				If IvTopRec0.locktag0 = "1" Then
					If MsgBox("This Order is tagged as being edited by another user." & vbCr & "Please check, if not press Yes to override tag.", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Networking Warning") = MsgBoxResult.No Then
						Exit Sub
					End If
					loadone(Pre & "OrdTop.iv4", InvEndi, InvNumber, 20, IvTopLn)
				End If
				' The lock is written before any dialog opens, and each exit path below writes it
				' back as "0".
				IvTopRec0.locktag0 = "1"
				saveone(Pre & "OrdTop.iv4", InvEndi, InvNumber, 20, IvTopLn)
				sum = 0
				tot = 0
				subtot = 0
				taxtot = 0
				For I = 1 To 80
					' A line counts when its current quantity is nonzero or reads ALL, and ALL
					' becomes ordered minus already received, for example 10 - 4 = 6.
					If Val(ivlist0(I).CurrQtyRecv0) <> 0 Or UCase(Trim(ivlist0(I).CurrQtyRecv0)) = "ALL" Then
						If UCase(Trim(ivlist0(I).CurrQtyRecv0)) = "ALL" Then
							ivlist0(I).CurrQtyRecv0 = (Val(ivlist0(I).Qty0) - Val(ivlist0(I).TotQtyRecv0)).ToString
						End If
						' Tax is per unit, so cost 20 at 10% gives 2 and six units add (20 + 2) *
						' 6 = 132 to tot.
						tax = CDec(Val(ivlist0(I).cost0) * (Val(ivlist0(I).tax0) / 100))
						taxtot += tax * Val(ivlist0(I).CurrQtyRecv0)
						tot += CDec((Val(ivlist0(I).cost0) + tax) * Val(ivlist0(I).CurrQtyRecv0))
						' Only non-freight units go into subtot, which later divides the freight
						' total.
						If InStr(UCase(Mid(ivlist0(I).partnum0, 1, 11)), "FREIGHT -") = 0 Then subtot += Val(ivlist0(I).CurrQtyRecv0)
					End If
					If InStr(UCase(Mid(ivlist0(I).partnum0, 1, 11)), "FREIGHT -") > 0 Then
						sum += CDec((Val(ivlist0(I).cost0) + tax) * Val(ivlist0(I).CurrQtyRecv0))
					End If
				Next I

				CatExpform.ShowDialog()
				' catnum comes back zero when a dialog is cancelled, and the payment dialog can
				' also set it to zero.
				If catnum > 0 Then
					Payinputform.ShowDialog()
					If catnum = 0 Then
						IvTopRec0.locktag0 = "0"
						saveone(Pre & "OrdTop.iv4", InvEndi, InvNumber, 20, IvTopLn)
						Exit Sub
					End If
				Else
					IvTopRec0.locktag0 = "0"
					saveone(Pre & "OrdTop.iv4", InvEndi, InvNumber, 20, IvTopLn)
					Exit Sub
				End If

				Me.Visible = True
				Me.Show()
				loadone("SNamedata.bw1", 0, custrecnum, 10, custln)
				' The chosen category is stored on the customer record as text with a trailing
				' space.
				custrec0.ccat0 = Trim(Str(catnum)) & " "
				saveone("SNamedata.bw1", 0, custrecnum, 10, custln)


				loadone(Pre & "OrdTop.iv4", InvEndi, InvNumber, 20, IvTopLn)
				For I = 1 To 80
					' This first pass runs while CurrQtyRecv still holds the fill quantity, before
					' it is folded into TotQtyRecv and blanked.
					AdjustStockAndSales(ivlist0(I), IvTopRec0.Stat0, 0, 0, 0)
					ivlist0(I).TotQtyRecv0 = (Val(ivlist0(I).TotQtyRecv0) + Val(ivlist0(I).CurrQtyRecv0)).ToString
					ivlist0(I).CurrQtyRecv0 = " "
					' IvListOrig0 is set to match ivlist0 so both arrays agree after the fill.
					IvListOrig0(I) = ivlist0(I)
				Next I

				If Not sum = 0 Then
					If MsgBox("Do you wish to add Freight to parts Cost", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Freight") = vbYes Then
						' Freight is spread per received unit and rounded to cents. For example,
						' 30 over 12 units gives 2.50; with no part units received none is added.
						If subtot <> 0 Then sum = Val(Format(sum / subtot, "0.00")) Else sum = 0
					Else
						sum = 0
					End If
				End If
				PricesDialogshow = 0
				For I = 1 To 80
					' Only status N passes the freight per unit and the 1, 1 flags; other statuses
					' pass zeros.
					If IvTopRec0.Stat0 = "N" Then
						AdjustStockAndSales(ivlist0(I), IvTopRec0.Stat0, sum, 1, 1)
					Else
						AdjustStockAndSales(ivlist0(I), IvTopRec0.Stat0, 0, 0, 1)
					End If
				Next I

				IvTopRec0.PartPaid0 = Format(Val(IvTopRec0.PartPaid0) + CDec(tot), "0.00")

				' Once part payments reach the total, N becomes P and R becomes C, for example
				' total 300 with 100 paid plus 200 now.
				If Val(IvTopRec0.invTotal0) <= Val(IvTopRec0.PartPaid0) Then
					If IvTopRec0.Stat0 = "N" Then IvTopRec0.Stat0 = "P"
					If IvTopRec0.Stat0 = "R" Then IvTopRec0.Stat0 = "C"
					IvTopRec0.PartPaid0 = "0.00"
				End If

				resetstats()
				IvTopRec0.locktag0 = "0"
				' The lock tag is cleared before saveOrder so the saved order is left unlocked.
				saveOrder(Pre, InvNumber)
				fillOrderBoxs()
			End If
		End If
	End Sub

	Private Sub PayInvBut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PayInvBut.Click

		Dim sum As Decimal
		loadone(Pre & "OrdTop.iv4", InvEndi, InvNumber, 20, IvTopLn)

		If InStr("PCD", IvTopRec0.Stat0) > 0 Then
			MsgBox("Order Status must be [Order] or [Return Action] to Fill or Pay or Credit .", MsgBoxStyle.Critical, "Fill Order")
		Else
			If Val(IvTopRec0.invTotal0) - Val(IvTopRec0.PartPaid0) = 0 Then
				MsgBox("Zero Total Orders can not be Filled to Creditors Or ledger . ", MsgBoxStyle.Critical, "Orders")
			Else
				If IvTopRec0.locktag0 = "1" Then
					If MsgBox("This Order is tagged as being edited by another user." & vbCr & "Please check, if not press Yes to override tag.", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Networking Warning") = MsgBoxResult.No Then
						Exit Sub
					End If
					loadone(Pre & "OrdTop.iv4", InvEndi, InvNumber, 20, IvTopLn)
				End If
				IvTopRec0.locktag0 = "1"
				saveone(Pre & "OrdTop.iv4", InvEndi, InvNumber, 20, IvTopLn)
				sum = 0
				tot = 0
				subtot = 0
				taxtot = 0
				For I = 1 To 80
					' Every line is set to its outstanding quantity, so a line already fully
					' received gets 0 and adds nothing.
					ivlist0(I).CurrQtyRecv0 = (Val(ivlist0(I).Qty0) - Val(ivlist0(I).TotQtyRecv0)).ToString
					tax = CDec(Val(ivlist0(I).cost0) * (Val(ivlist0(I).tax0) / 100))
					taxtot += tax * Val(ivlist0(I).CurrQtyRecv0)
					tot += CDec((Val(ivlist0(I).cost0) + tax) * Val(ivlist0(I).CurrQtyRecv0))
					If InStr(UCase(Mid(ivlist0(I).partnum0, 1, 11)), "FREIGHT -") = 0 Then subtot += Val(ivlist0(I).CurrQtyRecv0)
					If InStr(UCase(Mid(ivlist0(I).partnum0, 1, 11)), "FREIGHT -") > 0 Then
						sum += CDec((Val(ivlist0(I).cost0) + tax) * Val(ivlist0(I).CurrQtyRecv0))
					End If
				Next I
				CatExpform.ShowDialog()
				If catnum > 0 Then
					Payinputform.ShowDialog()
					If catnum = 0 Then
						IvTopRec0.locktag0 = "0"
						saveone(Pre & "OrdTop.iv4", InvEndi, InvNumber, 20, IvTopLn)
						Exit Sub
					End If
				Else
					IvTopRec0.locktag0 = "0"
					saveone(Pre & "OrdTop.iv4", InvEndi, InvNumber, 20, IvTopLn)
					Exit Sub
				End If
				Me.Visible = True
				Me.Show()
				loadone("SNamedata.bw1", 0, custrecnum, 10, custln)
				custrec0.ccat0 = Trim(Str(catnum)) & " "
				saveone("SNamedata.bw1", 0, custrecnum, 10, custln)

				loadone(Pre & "OrdTop.iv4", InvEndi, InvNumber, 20, IvTopLn)
				For I = 1 To 80
					AdjustStockAndSales(ivlist0(I), IvTopRec0.Stat0, 0, 0, 0)
					ivlist0(I).TotQtyRecv0 = (Val(ivlist0(I).TotQtyRecv0) + Val(ivlist0(I).CurrQtyRecv0)).ToString
					ivlist0(I).CurrQtyRecv0 = " "
					IvListOrig0(I) = ivlist0(I)
				Next I

				If Not sum = 0 Then
					If MsgBox("Do you wish to add Freight to parts Cost", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Freight") = vbYes Then
						If subtot <> 0 Then sum = Val(Format(sum / subtot, "0.00")) Else sum = 0
					Else
						sum = 0
					End If
				End If
				PricesDialogshow = 0
				For I = 1 To 80
					If IvTopRec0.Stat0 = "N" Then
						AdjustStockAndSales(ivlist0(I), IvTopRec0.Stat0, sum, 1, 1)
					Else
						AdjustStockAndSales(ivlist0(I), IvTopRec0.Stat0, 0, 0, 1)
					End If
				Next I

				' A full fill always completes the order, so the part paid amount is cleared and
				' the status advanced without comparing totals.
				IvTopRec0.PartPaid0 = "0.00"
				If IvTopRec0.Stat0 = "R" Then IvTopRec0.Stat0 = "C"
				If IvTopRec0.Stat0 = "N" Then IvTopRec0.Stat0 = "P"
				Call resetstats()
				IvTopRec0.locktag0 = "0"
				saveOrder(Pre, InvNumber)
				fillOrderBoxs()
				Me.BringToFront()
			End If
		End If
	End Sub
End Class
