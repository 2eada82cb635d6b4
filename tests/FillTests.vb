''' <summary>Stock figures of order lines, status changes and fills.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class FillTests

    ''' <summary>
    ''' Order screen shared by the helpers. Open and Shows act on it, and Done tidies it after each
    ''' test.
    ''' </summary>
    Private top As ordTopForm
    ''' <summary>
    ''' Current year captured at setup. It names the yearly sales file Parts&lt;year&gt;.Pbs that
    ''' Bought reads.
    ''' </summary>
    Private yr As String

    <SetUp> Public Sub Fresh()
        NewCompany()
        SampleCompany()
        top = Screen(Of ordTopForm)()
        yr = dateyear0
    End Sub

    <TearDown> Public Sub Done()
        ' viewBut is clicked only while the screen is still showing, before every screen is
        ' hidden.
        If top.Visible Then top.viewBut.PerformClick()
        HideScreens()
    End Sub

    Private Function Part(ByVal n As Integer) As PartRec
        ' loadone reads part record n into the shared partrec0. The earlier value is kept and put
        ' back, so callers that rely on partrec0 keep what they had.
        Dim keep As PartRec = partrec0
        loadone("Parts.Pbf", 0, n, 1, 416)
        Part = partrec0 : partrec0 = keep
    End Function

    ''' <summary>On order / stock of part n.</summary>
    Private Function Figs(ByVal n As Integer) As String
        ' Val turns padded or blank fields into numbers, so on order 10 and stock 120 give
        ' "10/120" and blanks give "0".
        Return Val(Part(n).OnOrder0) & "/" & Val(Part(n).Stock0)
    End Function

    ''' <summary>Quantity bought of part n this month.</summary>
    Private Function Bought(ByVal n As Integer) As String
        ' Reads record n of this year's sales file. The month index comes from Val(datemonth0), so
        ' month "02" selects slot 2.
        loadone("Parts" & yr & ".Pbs", 0, n, 24, saleLn)
        Return CStr(Val(salefileRec0.salesmonth0(Val(datemonth0)).partsoldQut0))
    End Function

    ''' <summary>Saves order An (lines: part, qty, filled, received now), its lines put on the parts.</summary>
    Private Sub Ord(ByVal n As Integer, ByVal stat As String, ByVal ParamArray q() As String)
        ' The ParamArray is read in groups of four: part record, quantity, total filled, received
        ' now. A trailing group of fewer than four is skipped by the integer division.
        SaveSampleOrder("A", n, stat, "Harbour Hardware Supplies", 0)
        Dim total As Double
        For k As Integer = 0 To q.Length \ 4 - 1
            Dim p As PartRec = Part(Val(q(4 * k)))
            With ivlist0(k + 1)
                .partnum0 = p.partnum0 : .partname0 = p.partname0 : .cost0 = p.buy0 : .tax0 = "10"
                .Qty0 = q(4 * k + 1) : .TotQtyRecv0 = q(4 * k + 2) : .CurrQtyRecv0 = q(4 * k + 3)
                .FileName0 = "Parts" : .recordNum0 = q(4 * k)
                ' A part linked to another part books its stock on the linked record, with
                ' linkQty0 units per unit ordered.
                If Val(p.LinkPartrecnum0) > 0 Then .recordNum0 = p.LinkPartrecnum0 : .linkQty0 = p.LinkPartQut0
            End With
            ' Each line's stock and sales figures are booked with the order's status before the
            ' order is saved, as they would be if the order had been entered on screen.
            AdjustStockAndSales(ivlist0(k + 1), stat, 0, 0, 1)
            ' The 1.1 factor is the 10 per cent tax set on every line. For ten of a part bought at
            ' 0.50, 10 × 0.50 × 1.1 = 5.50 is added.
            total += Val(p.buy0) * 1.1 * Val(q(4 * k + 1))
        Next
        IvTopRec0.invTotal0 = Format(total, "0.00")
        saveOrder("A", n)
    End Sub

    ''' <summary>Status, lock, part paid of An in the file.</summary>
    Private Function FileTop(ByVal n As Integer) As String
        Dim keep As IvTopRec = IvTopRec0
        ' Reads order n's header record from AOrdTop.iv4 and restores IvTopRec0 afterwards. "P0
        ' 0.00" reads as status P, lock tag 0, part paid 0.00.
        loadone("AOrdTop.iv4", 0, n, 20, IvTopLn)
        FileTop = IvTopRec0.Stat0 & IvTopRec0.locktag0 & " " & Trim(IvTopRec0.PartPaid0)
        IvTopRec0 = keep
    End Function

    Private Sub Open(ByVal n As Integer)
        ' An open order is left by its exit button before the list is used, so each Open starts
        ' from the list.
        If top.Visible Then top.FormExitBut.PerformClick()
        Dim L As listForm = ListAll()
        For r As Integer = 0 To L.Listall.Items.Count - 1
            ' Column 1 holds the order number, such as "A1". The matching row is made current
            ' before Show is pressed.
            If L.Listall.Items(r).SubItems(1).Text = "A" & n Then ShowRow(r)
        Next
        L.showbut.PerformClick()
    End Sub

    Private Sub Shows(ByVal label As String)
        ' The pattern "*Re[ct]*" matches "Returned Goods" and "Credit Received" (Ret, Rec) but not
        ' "ORDER", "Finalised Order" or "Price & Availability". Only those two captions take the
        ' Returned and Credited column headings, with their exact leading spaces.
        Dim returned As Boolean = label Like "*Re[ct]*"
        Assert.AreEqual({label, If(returned, "    Returned", "     Quantity"), If(returned, " Credited", " Received")}, {top.TypeLabel.Text, top.Label101.Text, top.Label111.Text})
    End Sub

    ''' <summary>
    ''' Shared middle of the refusal messages that the status tests compare whole.
    ''' </summary>
    Private Const T As String = " can only be changed to [Ordered Parts] then to ["

    ''' <summary>Clicks status buttons, answering their refusals; gives all refusals.</summary>
    Private Function Refusals(ByVal ParamArray buttons() As RadioButton) As String()
        For Each b As RadioButton In buttons
            ' OK is queued before each click, so each refusal box is answered.
            Answer("OK")
            b.PerformClick()
        Next
        ' Messages collects every message shown during the test, so the result also holds refusals
        ' from earlier calls. ReturnAndCredit's final call with no buttons relies on this.
        Return Messages.Where(Function(m) m.Contains("only be")).ToArray()
    End Function

    ''' <summary>Edited quantities move on order (a hinge is 4 bolts), on a Return stock and purchases; once only.</summary>
    <Test> Public Sub EditedLinesMoveStockOnce()
        ' Order 1 has part 1 ×10, part 2 ×5 with 2 filled, and part 4 ×1. Order 2 is a Return of
        ' part 6 ×2.
        Ord(1, "N", "1", "10", "0", "", "2", "5", "2", "", "4", "1", "0", "")
        Ord(2, "R", "6", "2", "0", "")
        Open(1)
        top.editBut.PerformClick()
        Typed(top.TextBox241, "15")
        Typed(top.TextBox242, "8")
        Typed(top.TextBox243, "3")
        ' Moving focus out of the quantity boxes is what applies the edits to the part figures,
        ' checked before any save.
        top.TextBox1.Select()
        Assert.AreEqual({"27/120", "6/32"}, {Figs(1), Figs(2)})
        top.SaveBut.PerformClick()
        Open(1)
        ' After the save and a reopen the figures are unchanged, so saving does not book the edits
        ' a second time.
        Assert.AreEqual({"15", "27/120", "6/32"}, {top.TextBox241.Text, Figs(1), Figs(2)})
        Open(2)
        top.editBut.PerformClick()
        Typed(top.TextBox241, "3")
        top.TextBox2.Select()
        top.SaveBut.PerformClick()
        Open(2)
        ' Raising the Return from 2 to 3 leaves part 6 with 0 on order and 21 in stock, and makes
        ' this month's bought figure -3 (returns count as negative purchases).
        Assert.AreEqual({"0/21", "-3"}, {Figs(6), Bought(6)})
    End Sub

    ''' <summary>Wrong PIN; Order to Finalised with stock; its refusals; to Order (date and flags kept); Finalised without stock.</summary>
    <Test> Public Sub FinaliseWithPinRefusalsAndBack()
        Ord(1, "N", "1", "10", "4", "")
        ' Day "0" and the emailed flag are stored so the return to Order can show that both are
        ' kept.
        IvTopRec0.IDay0 = "0" : IvTopRec0.sentEmail0 = "1"
        saveOrder("A", 1)
        Open(1)
        pinSetup0.pinChange0 = "1234"
        ' The first pass gives a wrong PIN and gets only an "Incorrect Pin" box, so the order
        ' stays an Order. The second pass gets an OK box and then a Yes question, which finalises
        ' it with stock.
        For Each pin As String In {"9", "1234"}
            OnDialog(Of PasswordForm)(Sub(f)
                f.pinBox.Text = pin
                f.OK_Button.PerformClick()
            End Sub)
            Answer("OK")
            If pin <> "9" Then Answer("Yes")
            top.FilledCk.PerformClick()
            If pin = "9" Then Shows("ORDER")
        Next
        pinSetup0.pinChange0 = ""
        Shows("Finalised Order")
        ' With stock, the 10 on order move into stock (10/120 → 0/130), 10 are booked as bought,
        ' and all 10 are marked received.
        Assert.AreEqual({"Incorrect Pin", "0/130", "10", "10"}, {Messages(0), Figs(1), Bought(1), Trim(ivlist0(1).TotQtyRecv0)})
        Assert.AreEqual({"Finalised and Supplied Orders" & T & "Return Action].", "Finalised Orders" & T & "Supplied Only].", "Finalised Orders" & T & "Price/Availability].", _
            "Filled Orders can only be changed to Not Filled [Order] then changed to [Return Action] then to [Return Credited]."}, Refusals(top.ReturnCk, top.SuppCk, top.PAck, top.RetDoneCk))
        Shows("Finalised Order")
        top.OrdCk.PerformClick()
        Shows("ORDER")
        ' Back to Order, the 10 return from stock to on order, the bought figure falls to 0 and
        ' received is cleared. The day "0" and emailed "1" are kept.
        Assert.AreEqual({"10/120", "0", "", "0", "1"}, {Figs(1), Bought(1), Trim(ivlist0(1).TotQtyRecv0), top.DayBox.Text, IvTopRec0.sentEmail0})
        ' Answering No this time finalises without stock: on order drops to 0 while stock stays
        ' 120, and nothing is marked received.
        Answer("OK") : Answer("No")
        top.FilledCk.PerformClick()
        Shows("Finalised Order")
        Assert.AreEqual({"0/120", ""}, {Figs(1), Trim(ivlist0(1).TotQtyRecv0)})
        Assert.IsTrue(AllAnswered())
    End Sub

    ''' <summary>ALL received, to Supplied; its refusals; to Order; to P&amp;A; to Order (redated, flags cleared).</summary>
    <Test> Public Sub SupplyAndPriceAvailability()
        Ord(1, "N", "1", "10", "0", "", "2", "5", "0", "")
        ' Dated last year and marked printed, so the later return to Order can show the redating
        ' and the cleared flag.
        IvTopRec0.IYear0 = CStr(Val(yr) - 1) : IvTopRec0.printStat0 = "1"
        saveOrder("A", 1)
        Open(1)
        top.editBut.PerformClick()
        ' Yes and then OK are queued for the ALL button, which fills every line.
        Answer("Yes") : Answer("OK")
        top.AllBut.PerformClick()
        top.SuppCk.PerformClick()
        Shows("Supplied Order")
        ' Supplying moves each part's on-order into stock: part 1 10/120 → 0/130, part 2 5/30 →
        ' 0/35.
        Assert.AreEqual({"0/130", "0/35", "10"}, {Figs(1), Figs(2), top.TextBox321.Text})
        Assert.AreEqual({"Supplied Orders" & T & "Finalised Order].", "Finalised and Supplied Orders" & T & "Return Action].", "Supplied Orders" & T & "Price/Availability].", _
            "Supplied Orders" & T & "Return Action] then to [Return Credited]."}, Refusals(top.FilledCk, top.ReturnCk, top.PAck, top.RetDoneCk))
        Shows("Supplied Order")
        top.OrdCk.PerformClick()
        Shows("ORDER")
        ' Back to Order, both moves are undone and the received-now box still shows 10.
        Assert.AreEqual({"10/120", "5/30", "10"}, {Figs(1), Figs(2), top.TextBox321.Text})
        top.PAck.PerformClick()
        Shows("Price & Availability")
        ' Price & Availability takes the quantities off on order but leaves stock untouched.
        Assert.AreEqual({"0/120", "0/30"}, {Figs(1), Figs(2)})
        top.OrdCk.PerformClick()
        Shows("ORDER")
        ' Going from P&A back to Order restores on order, clears received now, redates to this
        ' year and clears printed.
        Assert.AreEqual({"10/120", "5/30", "", yr, "0"}, {Figs(1), Figs(2), top.TextBox321.Text, top.YearBox.Text, IvTopRec0.printStat0})
    End Sub

    ''' <summary>To Return removing stock (redated, flags cleared); Credited; refusals; Return; Order; Return keeping stock.</summary>
    <Test> Public Sub ReturnAndCredit()
        Ord(1, "N", "1", "10", "0", "")
        IvTopRec0.IYear0 = CStr(Val(yr) - 1) : IvTopRec0.printStat0 = "1"
        saveOrder("A", 1)
        Open(1)
        ' RetDoneCk is refused while the order is not yet a Return. That refusal is kept in
        ' Messages for the final check.
        Refusals(top.RetDoneCk)
        Answer("Yes")
        top.ReturnCk.PerformClick()
        Shows("Returned Goods")
        ' The Return answered Yes takes the 10 off stock (120 → 110) as well as off on order,
        ' books -10 bought, redates to this year and clears printed.
        Assert.AreEqual({"0/110", "-10", yr, "0"}, {Figs(1), Bought(1), top.YearBox.Text, IvTopRec0.printStat0})
        Answer("OK")
        top.RetDoneCk.PerformClick()
        Shows("Credit Received")
        ' Credit leaves stock and bought as they were and marks all 10 as received.
        Assert.AreEqual({"0/110", "-10", "10"}, {Figs(1), Bought(1), Trim(ivlist0(1).TotQtyRecv0)})
        ' A Credited return cannot go straight to Order. This refusal is the second one in the
        ' final check.
        Refusals(top.OrdCk)
        top.ReturnCk.PerformClick()
        Shows("Returned Goods")
        ' Going back to Return clears the received quantity but leaves the stock figures alone.
        Assert.AreEqual({"0/110", ""}, {Figs(1), Trim(ivlist0(1).TotQtyRecv0)})
        ' Printed is ticked just before the change to Order, and the change clears it again.
        top.YesPrintedCk.Checked = True
        top.OrdCk.PerformClick()
        Shows("ORDER")
        ' From Return to Order the stock taken off comes back (110 → 120), the 10 go on order
        ' again and bought returns to 0.
        Assert.AreEqual({"10/120", "0", "0"}, {Figs(1), Bought(1), IvTopRec0.printStat0})
        ' Answered No this time, the Return keeps stock at 120.
        Answer("No")
        top.ReturnCk.PerformClick()
        Shows("Returned Goods")
        Assert.AreEqual("0/120", Figs(1))
        ' With no buttons, Refusals only gathers every refusal of this test: the not-filled and
        ' credited ones.
        Assert.AreEqual({"Not Filled Orders can only be changed to [Return] then to [Return Credited].", "Credited Returns can only be changed to [Return Action] then changed to [Order]."}, Refusals())
    End Sub

    ''' <summary>Answers CatExpform (noting the offer, picking 5) and Payinputform (noting amount and tax).</summary>
    Private Sub Dialogs(ByVal catOk As Boolean, ByVal payOk As Boolean, ByVal seen As List(Of String))
        OnDialog(Of CatExpform)(Sub(f)
            ' The category the dialog offers is recorded before 5 is picked, so a test can see
            ' which category a later fill offers.
            seen.Add(f.catBox.Value.ToString) : f.catBox.Value = 5
            If catOk Then f.OK_Button.PerformClick() Else f.Cancel_Button.PerformClick()
        End Sub)
        ' A cancelled category dialog is followed by no payment dialog, so no handler is queued
        ' for one.
        If Not catOk Then Exit Sub
        OnDialog(Of Payinputform)(Sub(f)
            ' Amount and tax as shown. For example, 122.76 including 10 per cent tax shows tax
            ' 122.76 / 11 = 11.16.
            seen.Add(f.amountLabel.Text & " " & f.taxLabel.Text)
            If payOk Then f.OK_Button.PerformClick() Else f.Cancel_Button.PerformClick()
        End Sub)
    End Sub

    Private Sub Prices(ByVal choice As Func(Of PricesDialog, RadioButton), ByVal round As Boolean, Optional ByVal typed As Boolean = False)
        OnDialog(Of PricesDialog)(Sub(f)
            ' The Func picks which of the dialog's radio buttons to tick, so one helper serves
            ' every price choice.
            choice(f).Checked = True
            f.roundCk.Checked = round
            f.DontRetailCk.Checked = typed
            ' Typed prices apply only with DontRetailCk ticked. PricesDialogDialogshowCk is ticked
            ' alongside them.
            If typed Then f.tradeBox.Text = "7.00" : f.retailBox.Text = "7.50" : f.PricesDialogshowCk.Checked = True
            f.OK_Button.PerformClick()
        End Sub)
    End Sub

    Private Function Creditors() As String()
        ' Creditors.txt is read from the working folder. A missing file counts as no entries.
        Return If(File.Exists("Creditors.txt"), File.ReadAllLines("Creditors.txt"), New String() {})
    End Function

    Private Function Prices(ByVal n As Integer) As String
        Dim p As PartRec = Part(n)
        ' Buy, trade and retail prices of part n, trimmed and joined by spaces.
        Return Trim(p.buy0) & " " & Trim(p.trade0) & " " & Trim(p.retail0)
    End Function

    ''' <summary>Fill: supplier's category, amount posted, freight spread, price choices (4th part as 3rd), Finalised.</summary>
    <Test> Public Sub FillSpreadsFreightAndAsksPrices()
        loadone("SNamedata.bw1", 0, 2, 10, custln)
        ' Supplier 2 gets category 3, so the category dialog is expected to offer "3" first.
        custrec0.ccat0 = "3"
        saveone("SNamedata.bw1", 0, 2, 10, custln)
        Ord(1, "N", "1", "10", "0", "", "2", "10", "0", "", "3", "10", "0", "", "6", "2", "0", "", "5", "1", "0", "")
        ivlist0(6).partnum0 = "- Freight -" : ivlist0(6).cost0 = "3" : ivlist0(6).tax0 = "10" : ivlist0(6).Qty0 = "1"
        ' The total is stated directly. The payment dialog then shows 122.76 with tax 11.16
        ' (122.76 / 11).
        IvTopRec0.invTotal0 = "122.76"
        saveOrder("A", 1)
        Open(1)
        top.editBut.PerformClick()
        Dim seen As New List(Of String)
        Dialogs(True, True, seen)
        Answer("Yes")
        ' Four price dialogs are answered in turn, the last one with the typed 7.00 and 7.50.
        Prices(Function(f) f.changepriceCk, True)
        Prices(Function(f) f.averageCk, False)
        Prices(Function(f) f.NoChangeCk, True)
        Prices(Function(f) f.averageCk, True, True)
        top.pay2but.PerformClick()
        Assert.IsTrue(AllAnswered())
        Assert.AreEqual({"3", "122.76 11.16"}, seen.ToArray())
        ' The first 13 characters of each creditor line are skipped and the rest compared:
        ' supplier 00002, name, order A1, amount, tax and the chosen category 5.
        Assert.AreEqual({"""00002"",""Harbour Hardware Supplies"",""A1"",""122.76"",""11.16"",5"}, Creditors().Select(Function(c) c.Substring(13)).ToArray())
        Shows("Finalised Order")
        Assert.AreEqual({"P0 0.00", "10", "0/130", "0/40", "100/10", "0/26", "0/7", "10"}, {FileTop(1), Trim(ivlist0(2).TotQtyRecv0), Figs(1), Figs(2), Figs(3), Figs(6), Figs(5), Bought(1)})
        ' The buy prices carry each part's share of the freight. Part 6 keeps the typed 7.00 and
        ' 7.50.
        Assert.AreEqual({"0.55 1.16 1.16", "0.145 0.3625 0.3625", "0.05 0.15 0.15", "3.2077 7.00 7.50", "96.0143 159.00 159.00"}, {Prices(1), Prices(2), Prices(3), Prices(6), Prices(5)})
        loadone("SNamedata.bw1", 0, 2, 10, custln)
        ' The category picked in the dialog is saved back to the supplier.
        Assert.AreEqual("5", Trim(custrec0.ccat0))
    End Sub

    ''' <summary>Part fill of what is received now until the total; ALL button Cancel, No, Yes.</summary>
    <Test> Public Sub PartFillUntilTheTotal()
        Ord(1, "N", "1", "10", "0", "", "2", "10", "0", "")
        Open(1)
        top.editBut.PerformClick()
        Typed(top.TextBox321, "4")
        top.TextBox2.Select()
        Dim seen As New List(Of String)
        Dialogs(True, True, seen)
        top.partpayBut.PerformClick()
        ' The order stays an unlocked Order with 1.98 part paid. Four of part 1 move from on order
        ' to stock (10/120 → 6/124), and part 2 is untouched.
        Assert.AreEqual({"N0 1.98", "4", "6/124", "10/30"}, {FileTop(1), Trim(ivlist0(1).TotQtyRecv0), Figs(1), Figs(2)})
        top.editBut.PerformClick()
        ' Cancel, No and Yes are used by three presses of ALL in turn. Cancel changes nothing, No
        ' sets the unreceived line to 0, and Yes sets both lines to ALL.
        Answer("Cancel") : Answer("No") : Answer("Yes")
        top.AllBut.PerformClick()
        Assert.AreEqual({"4", ""}, {top.TextBox321.Text, top.TextBox322.Text})
        top.AllBut.PerformClick()
        Assert.AreEqual({"4", "0"}, {top.TextBox321.Text, top.TextBox322.Text})
        top.AllBut.PerformClick()
        Assert.AreEqual({"ALL", "ALL"}, {top.TextBox321.Text, top.TextBox322.Text})
        Dialogs(True, True, seen)
        top.partpayBut.PerformClick()
        Assert.IsTrue(AllAnswered())
        ' The second fill offers category 5, the one picked in the first fill. Its amount is 4.29
        ' with tax 0.39 (4.29 / 11).
        Assert.AreEqual({"1", "1.98 0.18", "5", "4.29 0.39"}, seen.ToArray())
        ' Once everything is received the order is Finalised and unlocked, and all stock has moved
        ' (0/130, 0/40).
        Assert.AreEqual({"P0 0.00", "0/130", "0/40"}, {FileTop(1), Figs(1), Figs(2)})
    End Sub

    ''' <summary>Each part fill asks the prices again and averages and takes freight on its own units only.</summary>
    <Test> Public Sub PartFillsPriceTheirOwnUnits()
        Ord(1, "N", "1", "10", "0", "", "6", "10", "0", "")
        ivlist0(2).cost0 = "4.20"
        ivlist0(3).partnum0 = "- Freight -" : ivlist0(3).cost0 = "4" : ivlist0(3).tax0 = "0" : ivlist0(3).Qty0 = "1"
        IvTopRec0.invTotal0 = "100"
        saveOrder("A", 1)
        Open(1)
        Dim seen As New List(Of String)
        ' The first fill takes 4 of the part alone and gets the price dialog straight away. The
        ' second takes 4 more plus the freight line and answers a Yes question before choosing
        ' average.
        For Each fill As String() In {New String() {"4", ""}, New String() {"4", "1"}}
            top.editBut.PerformClick()
            Typed(top.TextBox322, fill(0))
            Typed(top.TextBox323, fill(1))
            top.TextBox2.Select()
            Dialogs(True, True, seen)
            If fill(1) = "" Then
                OnDialog(Of PricesDialog)(Sub(f)
                    f.changepriceCk.Checked = True : f.DontRetailCk.Checked = False : f.PricesDialogshowCk.Checked = True
                    f.OK_Button.PerformClick()
                End Sub)
            Else
                Answer("Yes")
                Prices(Function(f) f.averageCk, False)
            End If
            top.partpayBut.PerformClick()
        Next
        Assert.IsTrue(AllAnswered())
        loadone("Parts" & yr & ".Pbs", 0, 6, 24, saleLn)
        ' The average buy price and this month's purchase cost reflect only the units and freight
        ' of each fill, and 2 of the 10 remain on order.
        Assert.AreEqual({"4.325", "37.6", "2/32"}, {Trim(Part(6).buy0), Trim(salefileRec0.salesmonth0(Val(datemonth0)).partcost0), Figs(6)})
    End Sub

    ''' <summary>Fills refused; cancelled category or amount leave the order unlocked; a Return fills to Credited.</summary>
    <Test> Public Sub FillRefusalsCancelsAndReturn()
        ' Order 1 has quantity 0, so its total is zero.
        Ord(1, "N", "1", "0", "0", "")
        For n As Integer = 1 To 4
            ' Orders 2 to 4 take statuses P, C and D from the string "PCD" by their number.
            If n > 1 Then Ord(n, Mid("PCD", n - 1, 1), "1", "1", "0", "")
            Open(n)
            ' Two OKs are queued, one for each button's refusal.
            Answer("OK") : Answer("OK")
            top.PayInvBut.PerformClick()
            top.PartFillBut.PerformClick()
        Next
        Dim Z As String = "Zero Total Orders can not be Filled to Creditors Or ledger . ", F As String = "Order Status must be [Order] or [Return Action] to Fill or Pay or Credit .", P As String = "Order Status must be [Order] or [Return Action] to Part Fill or Part Credit ."
        ' The zero-total order is refused by both buttons. Each of the other three gets the Fill
        ' refusal and then the Part Fill refusal.
        Assert.AreEqual({Z, Z, F, P, F, P, F, P}, Messages.ToArray())
        Ord(5, "N", "1", "10", "0", "")
        Ord(6, "R", "1", "5", "0", "")
        Open(5)
        Dim seen As New List(Of String)
        ' The first attempt cancels the category dialog; the second accepts the category and then
        ' cancels the amount.
        Dialogs(False, False, seen)
        top.PayInvBut.PerformClick()
        Dialogs(True, False, seen)
        top.PayInvBut.PerformClick()
        ' Neither cancel locks the order, posts part payment, moves stock or writes a creditor
        ' line.
        Assert.AreEqual({"N0 0.00", "10/115", "0"}, {FileTop(5), Figs(1), CStr(Creditors().Length)})
        Open(6)
        Dialogs(True, True, seen)
        top.PayInvBut.PerformClick()
        Assert.IsTrue(AllAnswered())
        ' Filling a Return ends as Credit Received and writes one creditor line.
        Shows("Credit Received")
        Assert.AreEqual({"C0 0.00", "10/115", "1"}, {FileTop(6), Figs(1), CStr(Creditors().Length)})
    End Sub

    ''' <summary>PricesDialog: Enter, Down, Up keys; price boxes open only with "Dont auto change sell prices".</summary>
    <Test> Public Sub PricesDialogKeysAndManualBoxes()
        Dim d As PricesDialog = Screen(Of PricesDialog)()
        d.Show()
        d.DontRetailCk.Checked = True
        ' Ticking "Dont auto change sell prices" enables the price boxes.
        Assert.IsTrue(d.retailBox.Enabled)
        Press(d.wholeBox, Keys.Enter)
        ' Enter moves focus forward from wholeBox to bulkBox. Up and Down below move back and
        ' forward.
        Assert.AreSame(d.bulkBox, d.ActiveControl)
        Press(d.bulkBox, Keys.Up)
        Assert.AreSame(d.wholeBox, d.ActiveControl)
        Press(d.wholeBox, Keys.Down)
        Assert.AreSame(d.bulkBox, d.ActiveControl)
        d.DontRetailCk.Checked = False
        ' Unticking the box disables both the wholesale and the retail boxes.
        Assert.IsFalse(d.wholeBox.Enabled Or d.retailBox.Enabled)
        d.DontRetailCk.Select()
        Press(d.DontRetailCk, Keys.Enter)
        ' Enter on the check box moves focus to roundCk.
        Assert.AreSame(d.roundCk, d.ActiveControl)
    End Sub

End Class
