' Moves an order between the status codes held in IvTopRec0.Stat0 (N, P, D, Q, R, C) as check
' boxes are ticked, keeps print and email flags, and prints the order. Every status handler
' refuses moves it does not allow and shows a message. It may then ask for a PIN through
' PasswordForm and for a confirmation. Most handlers then run AdjustStockAndSales over list rows 1
' to 80, with last argument 0 under the old code and 1 under the new one, and copy rows into
' IvListOrig0. resetstats then re-ticks the box for the stored code under the checkstop guard, and
' fillOrderBoxs is called last. Printing re-reads the header, honours its lock tag and hands off
' to listForm.printtype.
Partial Public Class ordTopForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' resetstats rewrites this label and Label111 as the list's column headings: Quantity/Received
    ''' for the N, P, D and Q codes, and Returned/Credited for R and C.
    ''' </summary>
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
#End Region

    ''' <summary>
    ''' Moves the order to P, finalised but not sent to creditors. Only a tick acts; clearing the
    ''' box does nothing.
    ''' </summary>
    Private Sub FilledCk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilledCk.CheckedChanged
        If FilledCk.Checked = True Then
            ' checkstop is 1 only while resetstats is ticking boxes to match the stored code.
            ' Without this guard, that programmatic tick would run the whole status change again.
            ' An order already at P just has its ticks restored.
            If checkstop = 1 Or IvTopRec0.Stat0 = "P" Then
                Call resetstats()
                Exit Sub
            End If
            ' R, C, D and Q cannot go straight to P, so resetstats puts the ticks back before the
            ' message shows the allowed route. InStr also returns 1 for an empty Stat0, so an
            ' order with no code leaves through the last Exit Sub with no message.
            If InStr("RCDQ", IvTopRec0.Stat0) > 0 Then
                Call resetstats()
                If IvTopRec0.Stat0 = "C" Then
                    MsgBox("Credited Returns can only be changed to [Return Action] then changed to [Ordered Parts] then to [Finalised Order].", MsgBoxStyle.Critical, "Change Order")
                    Call resetstats()
                    Exit Sub
                End If
                If IvTopRec0.Stat0 = "R" Then
                    MsgBox("Returns can only be changed to [Ordered Parts] then to [Finalised Order].", MsgBoxStyle.Critical, "Change Order")
                    Call resetstats()
                    Exit Sub
                End If
                If IvTopRec0.Stat0 = "D" Then
                    MsgBox("Supplied Orders can only be changed to [Ordered Parts] then to [Finalised Order].", MsgBoxStyle.Critical, "Change Order")
                    Call resetstats()
                    Exit Sub
                End If
                If IvTopRec0.Stat0 = "Q" Then
                    MsgBox("Price/Availability can only be changed to [Ordered Parts] then to [Finalised Order].", MsgBoxStyle.Critical, "Change Order")
                    Call resetstats()
                    Exit Sub
                End If
                Exit Sub
            End If
            ' A non-zero pinChange0 makes the change need the PIN dialog. password is set to 12
            ' before the dialog opens. A 0 after the dialog closes cancels the change and restores
            ' the ticks, and any other value lets it go on.
            If Val(Trim(pinSetup0.pinChange0)) <> 0 Then
                PasswordForm.Label2.Text = "GarroNex Change Pin"
                password = 12
                PasswordForm.ShowDialog()
                BringToFront()
                If password = 0 Then
                    Call resetstats()
                    Exit Sub
                End If
            End If
            ' DefaultButton2 makes Cancel the default button, so pressing Enter abandons the
            ' change.
            If MsgBox("Changing the Order Status to Filled will not send the Order to Creditors and the Purchase Value will not be Allocated to the Supplier. " & Chr(13) & Chr(13) & _
                      "To Send to the Creditors press the [Finalise Order] button on the Right of screen!" & Chr(13) & Chr(13) & _
                      "Press [OK] to Tag as Finalised Only but Not send to Creditors.", MsgBoxStyle.OkCancel + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2, "Tag as Filled") = MsgBoxResult.Cancel Then
                Call resetstats()
                Exit Sub
            End If
            I = 1
            Do
                Call AdjustStockAndSales(ivlist0(I), IvTopRec0.Stat0, 0, 0, 0)
                I = I + 1
            Loop Until I = 81
            IvTopRec0.Stat0 = "P"
            ' Yes repeats the pass under P with last argument 1 and marks each row fully received
            ' by copying Qty0 into TotQtyRecv0. No skips that pass and blanks both received
            ' columns. Either way each row is then copied into IvListOrig0.
            If MsgBox("Do you wish to Add the Stock to the stock book", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Remove Stock") = MsgBoxResult.Yes Then
                I = 1
                Do
                    Call AdjustStockAndSales(ivlist0(I), IvTopRec0.Stat0, 0, 0, 1)
                    ivlist0(I).TotQtyRecv0 = ivlist0(I).Qty0
                    ivlist0(I).CurrQtyRecv0 = " "
                    IvListOrig0(I) = ivlist0(I)
                    I = I + 1
                Loop Until I = 81
            Else
                I = 1
                Do
                    ivlist0(I).TotQtyRecv0 = " "
                    ivlist0(I).CurrQtyRecv0 = " "
                    IvListOrig0(I) = ivlist0(I)
                    I = I + 1
                Loop Until I = 81
            End If
            ' The part-paid amount is zeroed both in the record and on screen before the ticks and
            ' boxes are refreshed.
            IvTopRec0.PartPaid0 = "0 "
            PartPaidLabel.Text = "$0.00"
            Call resetstats()
            Call fillOrderBoxs()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Moves the order to Q. Unlike the Filled handler it asks for no confirmation and offers no
    ''' stock choice.
    ''' </summary>
    Private Sub paCk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PAck.CheckedChanged
        If PAck.Checked = True Then
            If checkstop = 1 Or IvTopRec0.Stat0 = "Q" Then 'check if already done
                Call resetstats() 'and depopulate things
                Exit Sub
            End If
            ' This follows the same refusal pattern as the Filled handler, with P now blocked, so
            ' an N order, for example, passes through. An empty code again exits silently here.
            If InStr("RCPD", IvTopRec0.Stat0) > 0 Then
                Call resetstats() 'else reverse choice
                If IvTopRec0.Stat0 = "C" Then
                    MsgBox("Credited Returns can only be changed to [Return Action] then changed to [Ordered Parts] then to [Price/Availability].", MsgBoxStyle.Critical, "Change Order")
                    Call resetstats()
                    Exit Sub
                End If
                If IvTopRec0.Stat0 = "R" Then
                    MsgBox("Returns can only be changed to [Ordered Parts] then to [Price/Availability].", MsgBoxStyle.Critical, "Change Order")
                    Call resetstats()
                    Exit Sub
                End If
                If IvTopRec0.Stat0 = "P" Then
                    MsgBox("Finalised Orders can only be changed to [Ordered Parts] then to [Price/Availability].", MsgBoxStyle.Critical, "Change Order")
                    Call resetstats()
                    Exit Sub
                End If
                If IvTopRec0.Stat0 = "D" Then
                    MsgBox("Supplied Orders can only be changed to [Ordered Parts] then to [Price/Availability].", MsgBoxStyle.Critical, "Change Order")
                    Call resetstats()
                    Exit Sub
                End If
                Exit Sub
            End If
            If Val(Trim(pinSetup0.pinChange0)) <> 0 Then
                PasswordForm.Label2.Text = "GarroNex Change Pin"
                password = 12
                PasswordForm.ShowDialog()
                BringToFront()
                If password = 0 Then
                    Call resetstats()
                    Exit Sub
                End If
            End If
            ' The old code's effect is taken away before Q is set; there is no stock question.
            For I = 1 To 80
                AdjustStockAndSales(ivlist0(I), IvTopRec0.Stat0, 0, 0, 0)
            Next I
            IvTopRec0.Stat0 = "Q" 'and load back with new stat code!
            ' Each row is copied into IvListOrig0 only after its pass with 1, so the copy holds
            ' the row as it stands after that call.
            I = 1
            Do
                Call AdjustStockAndSales(ivlist0(I), IvTopRec0.Stat0, 0, 0, 1)
                IvListOrig0(I) = ivlist0(I)
                I = I + 1
            Loop Until I = 81
            Call resetstats()
            Call fillOrderBoxs()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Moves the order to D, supplied with parts added to stock. The PIN check and the
    ''' Enter-cancels confirmation follow the Filled handler.
    ''' </summary>
    Private Sub SuppCk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SuppCk.CheckedChanged
        If SuppCk.Checked = True Then 'clicked to be true
            If checkstop = 1 Or IvTopRec0.Stat0 = "D" Then 'check if already done
                Call resetstats() 'and depopulate things
                Exit Sub
            End If
            If InStr("RCPQ", IvTopRec0.Stat0) > 0 Then
                Call resetstats() 'else reverse choice
                If IvTopRec0.Stat0 = "C" Then
                    MsgBox("Credited Returns can only be changed to [Return Action] then changed to [Ordered Parts] then to [Supplied Only].", MsgBoxStyle.Critical, "Change Order")
                    Call resetstats()
                    Exit Sub
                End If
                If IvTopRec0.Stat0 = "R" Then
                    MsgBox("Returns can only be changed to [Ordered Parts] then to [Supplied Only].", MsgBoxStyle.Critical, "Change Order")
                    Call resetstats()
                    Exit Sub
                End If
                If IvTopRec0.Stat0 = "P" Then
                    MsgBox("Finalised Orders can only be changed to [Ordered Parts] then to [Supplied Only].", MsgBoxStyle.Critical, "Change Order")
                    Call resetstats()
                    Exit Sub
                End If
                If IvTopRec0.Stat0 = "Q" Then
                    MsgBox("Price/Availability can only be changed to [Ordered Parts] then to [Supplied Only].", MsgBoxStyle.Critical, "Change Order")
                    Call resetstats()
                    Exit Sub
                End If
                Exit Sub
            End If
            If Val(Trim(pinSetup0.pinChange0)) <> 0 Then
                PasswordForm.Label2.Text = "GarroNex Change Pin"
                password = 12
                PasswordForm.ShowDialog()
                BringToFront()
                If password = 0 Then
                    Call resetstats()
                    Exit Sub
                End If
            End If
            If MsgBox("Changing the Order Status to [Supplied Only] will not send the Order to Creditors, But will add parts received to stock. " & Chr(13) & Chr(13) & _
                      "To Send to the Creditors press the [Fill Order] button on the Right of screen!" & Chr(13) & Chr(13) & _
                      "Press [OK] to Tag as [Supplied Only] and add Parts received to Stock.", MsgBoxStyle.OkCancel + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2, "Tag as Filled") = MsgBoxResult.Cancel Then
                Call resetstats()
                Exit Sub
            End If
            ' Stat0 changes before any row pass here. Unlike the other handlers, no pass with last
            ' argument 0 runs under the old code.
            IvTopRec0.Stat0 = "D" 'and load back with new stat code!
            I = 1
            Do
                ' A received quantity of ALL becomes the outstanding amount before the stock pass.
                ' For example, Qty0 of 10 and TotQtyRecv0 of 4 set CurrQtyRecv0 to 6. Val of ALL
                ' is 0, so the Or is what lets ALL through; any other non-numeric text is left
                ' unchanged.
                If Val(ivlist0(I).CurrQtyRecv0) <> 0 Or Trim(UCase(ivlist0(I).CurrQtyRecv0)) = "ALL" Then
                    If Trim(UCase(ivlist0(I).CurrQtyRecv0)) = "ALL" Then
                        ivlist0(I).CurrQtyRecv0 = Val(ivlist0(I).Qty0) - Val(ivlist0(I).TotQtyRecv0)
                    End If
                End If
                Call AdjustStockAndSales(ivlist0(I), IvTopRec0.Stat0, 0, 0, 1)
                IvListOrig0(I) = ivlist0(I)
                I = I + 1
            Loop Until I = 81
            Call resetstats()
            Call fillOrderBoxs()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Moves the order to R. Only P and D are refused, so N, Q and C orders can arrive here.
    ''' </summary>
    Private Sub ReturnCk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnCk.CheckedChanged
        If ReturnCk.Checked = True Then
            If checkstop = 1 Or IvTopRec0.Stat0 = "R" Then
                Call resetstats()
                Exit Sub
            End If
            If IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "D" Then
                Call resetstats()
                MsgBox("Finalised and Supplied Orders can only be changed to [Ordered Parts] then to [Return Action].", MsgBoxStyle.Critical, "Change Order")
                Call resetstats()
                Exit Sub
            End If
            If Val(Trim(pinSetup0.pinChange0)) <> 0 Then
                PasswordForm.Label2.Text = "GarroNex Change Pin"
                password = 12
                PasswordForm.ShowDialog()
                BringToFront()
                If password = 0 Then
                    Call resetstats()
                    Exit Sub
                End If
            End If
            ' The pass with 0 under the old code runs first on every path, including a move back
            ' from C.
            I = 1
            Do
                Call AdjustStockAndSales(ivlist0(I), IvTopRec0.Stat0, 0, 0, 0)
                I = I + 1
            Loop Until I = 81

            ' Any code other than C starts a new return. The record date becomes today's and the
            ' print and email ticks are cleared, which makes their handlers write 0 into
            ' printStat0 and sentEmail0. The received columns are blanked, and whether to remove
            ' stock is left to the user.
            If IvTopRec0.Stat0 <> "C" Then
                IvTopRec0.IDay0 = dateday0
                IvTopRec0.IMonth0 = datemonth0
                IvTopRec0.IYear0 = dateyear0
                ' crdate0 is reset only when gstaccrual0 is 1. It is stored as year, month and day
                ' run together, and the box shows characters 7-8, 5-6 and 1-4 as day-month-year.
                If Val(AllSetup0.gstaccrual0) = 1 Then
                    IvTopRec0.crdate0 = dateyear0 & datemonth0 & dateday0
                End If
                DayBox.Text = Trim(IvTopRec0.IDay0)
                MonBox.Text = Trim(IvTopRec0.IMonth0)
                YearBox.Text = Trim(IvTopRec0.IYear0)
                CrDateBox.Text = Mid(Trim(IvTopRec0.crdate0), 7, 2) & "-" & Mid(Trim(IvTopRec0.crdate0), 5, 2) & "-" & Mid(Trim(IvTopRec0.crdate0), 1, 4)
                YesPrintedCk.Checked = False
                YesEmailedCk.Checked = False
                I = 1
                Do
                    ivlist0(I).TotQtyRecv0 = " "
                    ivlist0(I).CurrQtyRecv0 = " "
                    IvListOrig0(I) = ivlist0(I)
                    I = I + 1
                Loop Until I = 81
                IvTopRec0.Stat0 = "R"
                If MsgBox("Do you wish to remove Stock from the stock book", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Remove Stock") = MsgBoxResult.Yes Then
                    I = 1
                    Do
                        Call AdjustStockAndSales(ivlist0(I), IvTopRec0.Stat0, 0, 0, 1)
                        I = I + 1
                    Loop Until I = 81
                End If
                Call resetstats()
                Call fillOrderBoxs()
                Exit Sub
            End If

            ' A move back from C keeps the record dates and clears the received columns. It then
            ' always reruns the stock pass under R without asking.
            If IvTopRec0.Stat0 = "C" Then
                I = 1
                Do
                    ivlist0(I).TotQtyRecv0 = " "
                    ivlist0(I).CurrQtyRecv0 = " "
                    IvListOrig0(I) = ivlist0(I)
                    I = I + 1
                Loop Until I = 81
            End If
            IvTopRec0.Stat0 = "R"
            I = 1
            Do
                Call AdjustStockAndSales(ivlist0(I), IvTopRec0.Stat0, 0, 0, 1)
                I = I + 1
            Loop Until I = 81
            Call resetstats()
            Call fillOrderBoxs()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Moves a return to C. P, N and D are refused, each with its own message; Q is not refused.
    ''' </summary>
    Private Sub RetDoneCk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RetDoneCk.CheckedChanged
        If RetDoneCk.Checked = True Then
            If checkstop = 1 Or IvTopRec0.Stat0 = "C" Then
                Call resetstats()
                Exit Sub
            End If
            If IvTopRec0.Stat0 = "P" Then
                MsgBox("Filled Orders can only be changed to Not Filled [Order] then changed to [Return Action] then to [Return Credited].", MsgBoxStyle.Critical, "Change Order")
                Call resetstats()
                Exit Sub
            End If
            If InStr("PND", IvTopRec0.Stat0) > 0 Then
                Call resetstats()
                If IvTopRec0.Stat0 = "P" Then
                    MsgBox("Filled Orders can only be changed to a Not Filled [Order] then changed to [Return] then to [Return Credited].", MsgBoxStyle.Critical, "Change Order")
                    Call resetstats()
                    Exit Sub
                End If
                If IvTopRec0.Stat0 = "N" Then
                    MsgBox("Not Filled Orders can only be changed to [Return] then to [Return Credited].", MsgBoxStyle.Critical, "Change Order")
                    Call resetstats()
                    Exit Sub
                End If
                If IvTopRec0.Stat0 = "D" Then
                    MsgBox("Supplied Orders can only be changed to [Ordered Parts] then to [Return Action] then to [Return Credited].", MsgBoxStyle.Critical, "Change Order")
                    Call resetstats()
                    Exit Sub
                End If
                Exit Sub
            End If
            If Val(Trim(pinSetup0.pinChange0)) <> 0 Then
                PasswordForm.Label2.Text = "GarroNex Change Pin"
                password = 12
                PasswordForm.ShowDialog()
                BringToFront()
                If password = 0 Then
                    Call resetstats()
                    Exit Sub
                End If
            End If
            If MsgBox("Changing the Return Status to Filled will not send the Return to Creditors and the Purchase Value will not be removed from the Supplier. " & Chr(13) & Chr(13) & _
                       "To Send to the Creditors press the [Finalise Order] button on the Right of screen!" & Chr(13) & Chr(13) & _
                       "Press [OK] to Tag as Finalised Only but Not send to Creditors.", MsgBoxStyle.OkCancel + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2, "Tag as Filled") = MsgBoxResult.Cancel Then
                Call resetstats()
                Exit Sub
            End If
            ' As in the Filled handler, the pass with 0 under the old code comes before the change
            ' and the pass with 1 comes after it. Each row is then marked fully credited by
            ' copying Qty0 into TotQtyRecv0.
            I = 1
            Do
                Call AdjustStockAndSales(ivlist0(I), IvTopRec0.Stat0, 0, 0, 0)
                I = I + 1
            Loop Until I = 81
            IvTopRec0.Stat0 = "C"
            I = 1
            Do
                Call AdjustStockAndSales(ivlist0(I), IvTopRec0.Stat0, 0, 0, 1)
                ivlist0(I).TotQtyRecv0 = ivlist0(I).Qty0
                ivlist0(I).CurrQtyRecv0 = " "
                IvListOrig0(I) = ivlist0(I)
                I = I + 1
            Loop Until I = 81
            ' The part-paid amount is zeroed, just as when an order is finalised.
            IvTopRec0.PartPaid0 = "0 "
            PartPaidLabel.Text = "$0.00"
            Call resetstats()
            Call fillOrderBoxs()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Re-ticks the box matching Stat0, sets statName and the column headings, and shows the name
    ''' in TypeLabel. checkstop is raised before the tick, so the CheckedChanged event the tick
    ''' fires returns early instead of changing the status. That event calls resetstats again, which
    ''' ends by setting checkstop back to 0. A code outside the six leaves statName at its previous
    ''' value.
    ''' </summary>
    Public Sub resetstats()
        If IvTopRec0.Stat0 = "P" Then
            checkstop = 1
            FilledCk.Checked = True
            statName = "Finalised Order"
            Label101.Text = "     Quantity"
            Label111.Text = " Received"
        End If
        If IvTopRec0.Stat0 = "D" Then
            checkstop = 1
            SuppCk.Checked = True
            statName = "Supplied Order"
            Label101.Text = "     Quantity"
            Label111.Text = " Received"
        End If
        If IvTopRec0.Stat0 = "N" Then
            checkstop = 1
            OrdCk.Checked = True
            statName = "ORDER"
            Label101.Text = "     Quantity"
            Label111.Text = " Received"
        End If
        If IvTopRec0.Stat0 = "R" Then
            checkstop = 1
            ReturnCk.Checked = True
            statName = "Returned Goods"
            Label101.Text = "    Returned"
            Label111.Text = " Credited"
        End If
        If IvTopRec0.Stat0 = "C" Then
            checkstop = 1
            RetDoneCk.Checked = True
            statName = "Credit Received"
            Label101.Text = "    Returned"
            Label111.Text = " Credited"
        End If
        If IvTopRec0.Stat0 = "Q" Then
            checkstop = 1
            PAck.Checked = True
            statName = "Price & Availability"
            Label101.Text = "     Quantity"
            Label111.Text = " Received"
        End If
        TypeLabel.Text = statName
        checkstop = 0
    End Sub

    ''' <summary>
    ''' printStat0 follows the tick: 1 when ticked and 0 when cleared, including when
    ''' ReturnCk_CheckedChanged clears it in code.
    ''' </summary>
    Private Sub YesPrintedCk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YesPrintedCk.CheckedChanged
        If YesPrintedCk.Checked = True Then
            IvTopRec0.printStat0 = "1"
        Else : IvTopRec0.printStat0 = "0"
        End If
    End Sub

    ''' <summary>
    ''' sentEmail0 follows the emailed tick in the same way as the print flag.
    ''' </summary>
    Private Sub YesEmailedCk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YesEmailedCk.CheckedChanged
        If YesEmailedCk.Checked = True Then
            IvTopRec0.sentEmail0 = "1"
        Else : IvTopRec0.sentEmail0 = "0"
        End If
    End Sub

    ''' <summary>
    ''' The save runs before the print. PrnBut_Click calls loadone and loadOrder before printing, so
    ''' swapping these calls would print before anything is saved.
    ''' </summary>
    Private Sub prnSavBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles prnSavBut.Click
        Call SaveBut_Click(sender, e)
        Call PrnBut_Click(sender, e)
    End Sub

    Private Sub PrnBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrnBut.Click
        Call loadone(Pre & "ordtop.iv4", 0, InvNumber, 20, IvTopLn)
        ' A locktag0 of 1 needs two confirmations to go on. The user must answer Yes to the
        ' warning, where No is the default, and then type OK in any case, since the input is
        ' upper-cased. Either refusal ends the method before loadOrder or printing runs.
        If IvTopRec0.locktag0 = "1" Then
            If MsgBox("This Order is tagged as being edited by another user." & Chr(13) & "Please check, if not press Yes to override tag.", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "Networking Warning") = MsgBoxResult.No Then
                Exit Sub
            End If
            If UCase(InputBox("Type 'OK' to Enter Network Locked Order", " Network Locked Order")) <> "OK" Then
                Exit Sub
            End If
        End If
        Call loadOrder(Pre, InvNumber)
        Call fillOrderBoxs()
        copys = 1
        ' doctype takes the order layout number from the company setup. An OxTwo0 of 1 gives two
        ' copies, and any other value gives one.
        doctype = Val(CompSetup0.ordLayout0)
        If Val(CompSetup0.OxTwo0) = 1 Then
            copys = 2
        Else
            copys = 1
        End If

        ' doctype and copys are both set before listForm.printtype is called, and BringToFront
        ' then brings this form forward again.
        listForm.printtype()
        BringToFront()
        Exit Sub


    End Sub

End Class
