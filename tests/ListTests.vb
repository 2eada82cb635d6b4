Imports System.Reflection
Imports System.Drawing

''' <summary>The order list's jobs, opened from the main window's Order List button.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class ListTests

    <SetUp> Public Sub Fresh()
        ' Forms left by an earlier test are closed before the company is rebuilt.
        CloseAll()
        NewCompany()
        SampleCompany()
        ' These shared counters are cleared so that nothing from an earlier test carries into this
        ' one.
        IvArayEndi = 0 : newinvtag = 0 : custrecnum = 0
    End Sub

    <TearDown> Public Sub CloseAll()
        ' The open forms are copied into a list first, because disposing a form removes it from
        ' Application.OpenForms while it is being walked.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
    End Sub

    ''' <summary>Saves an order of supplier acct with 10 of sample part on line ln.</summary>
    Private Sub Ord(ByVal book As String, ByVal num As Integer, ByVal stat As String, ByVal acct As Integer, ByVal total As Double, Optional ByVal paid As Double = 0, Optional ByVal part As Integer = 1, Optional ByVal ln As Integer = 1, Optional ByVal staff As String = "01")
        SaveSampleOrder(book, num, stat, custaray0(acct).name0, total, paid)
        IvTopRec0.Actnum0 = Format(acct, "00000") : IvTopRec0.Staff0 = staff : IvTopRec0.PageLen0 = ln.ToString
        IvTopRec0.ph0 = custaray0(acct).ph0 : IvTopRec0.MOB0 = custaray0(acct).MOB0
        ' Loads the part into the shared partrec0, whose values stay there after this sub.
        loadone("Parts.Pbf", 0, part, 1, 416)
        With ivlist0(ln)
            .partnum0 = partrec0.partnum0 : .partname0 = partrec0.partname0 : .cost0 = partrec0.buy0
            .Qty0 = "10" : .FileName0 = "Parts" : .recordNum0 = part.ToString
        End With
        saveOrder(book, num)
    End Sub

    ''' <summary>A1 overdue printed part-paid order, A2 finalised (staff 2), A3 P&amp;A, A4 return (CABLE on line 25), B1 credited.</summary>
    Private Sub Orders()
        Ord("A", 1, "N", 2, 110, 20)
        ' Dated last year and marked printed, which gives A1 its overdue mark and "Printed"
        ' column.
        IvTopRec0.IYear0 = CStr(Val(dateyear0) - 1) : IvTopRec0.printStat0 = "1"
        saveOrder("A", 1)
        Ord("A", 2, "P", 3, 200, 0, 6, 1, "02")
        Ord("A", 3, "Q", 3, 500, 0, 2)
        Ord("A", 4, "R", 4, 50, 0, 5, 25)
        Ord("B", 1, "C", 4, 30, 0, 4)
    End Sub

    ''' <summary>All Supplier, ticks, find text and Find button ok; returns the orders listed.</summary>
    Private Function Listed(ByVal L As listForm, ByVal find As String, ByVal ok As Button, ByVal ParamArray ticks() As CheckBox) As String
        ' Every list starts from All Suppliers before the ticks are raised through their OnClick.
        L.AllActBut.PerformClick()
        For Each c As CheckBox In ticks
            Raise(c, "OnClick", EventArgs.Empty)
        Next
        L.findBox.Text = find
        ok.PerformClick()
        Return Shown(L)
    End Function

    Private Sub Quick(ByVal L As listForm, ByVal list As Button)
        L.AllActBut.PerformClick()
        list.PerformClick()
    End Sub

    ''' <summary>The listed orders (or column col of every row), joined by sep.</summary>
    Private Function Shown(ByVal L As listForm, Optional ByVal col As Integer = 1, Optional ByVal sep As String = " ") As String
        Dim s As String = ""
        For n As Integer = 0 To L.Listall.Items.Count - 1
            ' The separator is appended after every value and Trim removes only spaces, so a ","
            ' separator leaves a trailing comma in the result.
            s = s & L.Listall.Items(n).SubItems(col).Text & sep
        Next
        Return Trim(s)
    End Function

    Private Function Row(ByVal L As listForm, ByVal order As String) As ListViewItem
        ' The row is found by the order's position in the space-joined order column, so the order
        ' has to be listed.
        Return L.Listall.Items(Array.IndexOf(Shown(L).Split(" "c), order))
    End Function

    Private Sub Pick(ByVal L As listForm, ByVal ParamArray orders() As String)
        L.Listall.SelectedIndices.Clear()
        For Each o As String In orders
            ' Rows are selected and focused one after another, so the last order named holds the
            ' focus.
            Row(L, o).Selected = True
            Row(L, o).Focused = True
        Next
    End Sub

    ''' <summary>Types into a dialog; its button is pressed after the act (it may show a message box).</summary>
    Private Sub Typed(ByVal box As TextBox, ByVal ok As Button, ByVal text As String)
        box.Text = text
        ' BeginInvoke posts the click to run later on the message loop instead of now. A message
        ' box that the button shows can then be answered by the queued replies.
        ok.BeginInvoke(New MethodInvoker(AddressOf ok.PerformClick))
    End Sub

    <Test> Public Sub AllSuppliersListsBothBooksWithMarksAndTotals()
        Orders()
        Dim L As listForm = OpenList()
        L.AllActBut.PerformClick()
        L.OkTopBut.PerformClick()
        ' A3 is counted in the five rows, but its 500 is left out of the totals.
        Assert.AreEqual("5", L.countLabel.Text)
        Assert.AreEqual("A1 A2 A3 A4 B1", Shown(L))
        Dim a1 As ListViewItem = Row(L, "A1")
        Assert.AreEqual(Color.Firebrick, a1.ForeColor)
        Assert.AreEqual("Printed", a1.SubItems(8).Text)
        ' A1's 110 less the 20 paid leaves 90 outstanding.
        Assert.AreEqual("$90.00<", a1.SubItems(9).Text)
        ' Only A1's Order status gets the overdue suffix "-OD" here.
        Assert.AreEqual("Order-OD,Finalised,P / A,Return,Credited,", Shown(L, 4, ","))
        ' 390 = 110 + 200 + 50 + 30. Paid 220 is A1's 20 plus A2's 200, and not paid 170 is 90 +
        ' 50 + 30.
        Assert.AreEqual("$390.00", L.totLabel.Text)
        Assert.AreEqual("$220.00", L.PaidLabel.Text)
        Assert.AreEqual("$170.00", L.NotPaidLabel.Text)
    End Sub

    <Test> Public Sub OneSupplierListsItsOrdersAndCancelLeavesPanelClosed()
        Orders()
        Dim L As listForm = OpenList()
        ' Leaving the supplier list by Exit keeps the filter panel closed.
        OnDialog(Of custForm)(Sub(f) f.ExitBut.PerformClick())
        L.OneActBut.PerformClick()
        Assert.IsFalse(L.newIvListPanel.Visible)
        OnDialog(Of custForm)(Sub(f)
                                  For Each it As ListViewItem In f.CustList.Items
                                      ' Only the row tagged with supplier 4 is selected, so A4 and
                                      ' B1 are listed.
                                      it.Selected = (it.Tag = 4)
                                  Next
                                  f.SelectBut.PerformClick()
                              End Sub)
        L.OneActBut.PerformClick()
        L.OkTopBut.PerformClick()
        Assert.AreEqual("A4 B1", Shown(L))
        StringAssert.Contains("Ridge Timber", L.toplabel.Text)
    End Sub

    <Test> Public Sub QuickListsRebuildAtOnce()
        Orders()
        Dim L As listForm = OpenList()
        ' Each quick button rebuilds the list at once, with no Find click.
        Quick(L, L.npaidBut)
        Assert.AreEqual("A1 A3 A4", Shown(L))
        Quick(L, L.paidBut)
        Assert.AreEqual("A2 B1", Shown(L))
        Quick(L, L.PABut)
        Assert.AreEqual("A3", Shown(L))
        Quick(L, L.AllBut)
        Assert.AreEqual("A1 A2 A3 A4 B1", Shown(L))
    End Sub

    ''' <summary>Books, pending/finalised, order types, salesperson and the three Find buttons.</summary>
    <Test> Public Sub FilterPanelRules()
        Orders()
        Dim L As listForm = OpenList()
        Assert.AreEqual("A2", Listed(L, "", L.OkTopBut, L.CurrentBkCk, L.PaidCk))
        Assert.AreEqual("A1 A3 A4", Listed(L, "", L.OkTopBut, L.BookAllCk, L.NotPaidCk))
        Assert.AreEqual("A2 B1", Listed(L, "", L.OkTopBut, L.PaidCk))
        Assert.AreEqual("A2", Listed(L, "", L.OkTopBut, L.IvCk))
        Assert.AreEqual("A1 A2", Listed(L, "", L.OkTopBut, L.PayAllCk))
        Assert.AreEqual("A4 B1", Listed(L, "", L.OkTopBut, L.LaybuyCk))
        Assert.AreEqual("A3", Listed(L, "", L.OkTopBut, L.PandACk))
        Assert.AreEqual("A1 A2 A3 A4 B1", Listed(L, "", L.OkTopBut, L.FormAllCk))
        ' The salesperson list holds each of the 50 staff once, however often the list is opened.
        L.exitbut.PerformClick()
        L = OpenList()
        Assert.AreEqual(50, L.salesCombo.Items.Count)
        Raise(L.SalesCk, "OnClick", EventArgs.Empty)
        L.salesCombo.SelectedIndex = 1
        ' Staff index 1 matches A2's salesperson "02" only.
        Assert.AreEqual("A2", Listed(L, "", L.OkTopBut))
        ' A3 (staff 01) is also listed here, so this second click leaves the salesperson filter
        ' off, and supplier 3's orders match the find text.
        Assert.AreEqual("A2 A3", Listed(L, "coastal", L.OkTopBut, L.SalesCk))
        Assert.AreEqual("", Listed(L, "bolt", L.OkTopBut))
        Assert.AreEqual("A1", Listed(L, "bolt", L.Ok20But))
        Assert.AreEqual("", Listed(L, "cable", L.Ok20But))
        Assert.AreEqual("A4", Listed(L, "cable", L.OkAllBut))
    End Sub

    <Test> Public Sub OverdueMarksFollowThe360DayRule()
        ' Issued a month back (30-day months): 30 days' terms end today, 29 days' ended yesterday.
        Dim y As Integer = Val(dateyear0), m As Integer = Val(datemonth0) - 1
        ' January steps back to December of the previous year.
        If m = 0 Then m = 12 : y = y - 1
        ' Each code gives order number, status letter and terms in days. For example, "2N30" is
        ' order A2, status N, 30 days.
        For Each o As String In {"1R29", "2N30", "3P0", "4Q29", "5D29"}
            Ord("A", Val(Left(o, 1)), Mid(o, 2, 1), 2, 10)
            IvTopRec0.IYear0 = y.ToString : IvTopRec0.IMonth0 = Format(m, "00") : IvTopRec0.term0 = Mid(o, 3)
            saveOrder("A", Val(Left(o, 1)))
        Next
        Dim L As listForm = OpenList()
        Quick(L, L.AllBut)
        ' Only A2, with 30 days' terms, and the Finalised A3 get no overdue mark.
        Assert.AreEqual("Return-OD,Order,Finalised,P / A-OD,Supply-OD,", Shown(L, 4, ","))
        ' Back from viewing the order, its row keeps the mark.
        Pick(L, "A1")
        L.showbut.PerformClick()
        ' After the order screen is left, the row is checked again for its mark.
        Screen(Of ordTopForm)().FormExitBut.PerformClick()
        Assert.AreEqual("Return-OD", Row(L, "A1").SubItems(4).Text)
    End Sub

    ''' <summary>Sorting moves the "*" and keeps the highlighted order; typed numbers jump, a miss leaves the highlight.</summary>
    <Test> Public Sub SortAndTypedNumberKeepTheHighlight()
        Orders()
        Dim L As listForm = OpenList()
        Quick(L, L.AllBut)
        Pick(L, "A4")
        ' Clicking the Total column marks it with "*" and sorts by total: B1 30, A4 50, A1 110, A2
        ' 200, A3 500.
        Raise(L.Listall, "OnColumnClick", New ColumnClickEventArgs(9))
        Assert.AreEqual("*Total   ", L.Listall.Columns(9).Text)
        Assert.AreEqual("B1 A4 A1 A2 A3", Shown(L))
        Assert.AreEqual("A4", L.Listall.FocusedItem.SubItems(1).Text)
        ' Typing "b1a4" sorts by order number again and jumps to A4.
        For Each k As Char In "b1a4"
            Raise(L.Listall, "OnKeyPress", New KeyPressEventArgs(k))
        Next
        Assert.AreEqual("*Order", L.Listall.Columns(1).Text)
        Assert.AreEqual("A1 A2 A3 A4 B1", Shown(L))
        Assert.AreEqual("A4", L.Listall.FocusedItem.SubItems(1).Text)
        ' A typed number with no match leaves the highlight on A4 and clears the typed keys.
        Raise(L.Listall, "OnKeyPress", New KeyPressEventArgs("9"c))
        Assert.AreEqual("A4", L.Listall.FocusedItem.SubItems(1).Text)
        Assert.AreEqual("", keysfind)
        ' Sorted on Total, a find that lists nothing, then a key typed into the empty list: a beep.
        Raise(L.Listall, "OnColumnClick", New ColumnClickEventArgs(9))
        Assert.AreEqual("", Listed(L, "nothing like it", L.OkTopBut))
        Raise(L.Listall, "OnKeyPress", New KeyPressEventArgs("a"c))
        Assert.AreEqual("", keysfind)
    End Sub

    <Test> Public Sub TaggedTotalsAndPhonesFollowTheHighlight()
        Orders()
        Dim L As listForm = OpenList()
        Quick(L, L.AllBut)
        Pick(L, "A1", "A3")
        L.taggedbut.PerformClick()
        ' Tagged totals cover only A1 and A3: 110 + 500 = 610. Paid and unpaid come from A1 alone
        ' (20 and 90).
        Assert.AreEqual(Color.Yellow, L.totLabel.BackColor)
        Assert.AreEqual("$610.00", L.totLabel.Text)
        Assert.AreEqual("$20.00", L.PaidLabel.Text)
        Assert.AreEqual("$90.00", L.NotPaidLabel.Text)
        L.nottagbut.PerformClick()
        Assert.AreEqual(Color.Lavender, L.totLabel.BackColor)
        Assert.AreEqual("$390.00", L.totLabel.Text)
        Pick(L, "A4")
        ' Moving onto A4 with a key fills the phone boxes with supplier 4's numbers after a short
        ' wait.
        Raise(L.Listall, "OnKeyUp", New KeyEventArgs(Keys.Down))
        Pump(300)
        Assert.AreEqual(Trim(custaray0(4).ph0) & Trim(custaray0(4).MOB0), L.PHBox.Text & L.Mobbox.Text)
    End Sub

    <Test> Public Sub CopyOrderMakesTodaysPandAInFirstFreeNumber()
        Ord("A", 1, "N", 2, 10)
        Ord("A", 3, "N", 2, 10)
        Ord("B", 1, "P", 4, 30, 0, 4)
        IvTopRec0.IYear0 = "2001" : IvTopRec0.printStat0 = "1" : IvTopRec0.sentEmail0 = "1"
        saveOrder("B", 1)
        Dim L As listForm = OpenList()
        Quick(L, L.AllBut)
        Pick(L, "B1")
        ' Ctrl-clicking A1 twice leaves the focus rectangle on A1 and only B1 highlighted.
        Row(L, "A1").Focused = True
        L.copyIvBut.PerformClick()
        Assert.IsTrue(Screen(Of ordTopForm)().Visible)
        loadOrder("A", 2)
        ' A1 and A3 exist, so the copy takes A2 as a P&A dated today, with printed and emailed
        ' cleared.
        Assert.AreEqual("Q", IvTopRec0.Stat0)
        Assert.AreEqual(dateyear0 & datemonth0 & dateday0, IvTopRec0.IYear0 & IvTopRec0.IMonth0 & IvTopRec0.IDay0)
        Assert.AreEqual("00", IvTopRec0.printStat0 & IvTopRec0.sentEmail0)
        Assert.AreEqual(custaray0(4).name0, IvTopRec0.name0)
        Assert.AreEqual("HINGE-HD", Trim(ivlist0(1).partnum0))
    End Sub

    <Test> Public Sub CopyIntoAFullBookSaysSo()
        Ord("A", 1, "N", 2, 10)
        AllSetup0.OrdPerBook0 = "1"
        Dim L As listForm = OpenList()
        Quick(L, L.AllBut)
        Pick(L, "A1")
        Answer("OK")
        L.copyIvBut.PerformClick()
        StringAssert.Contains("Order book A is Full", Messages(0))
        Assert.IsTrue(L.Visible)
        ' The file length divided by the record length still shows one order in book A.
        Assert.AreEqual(1, FileLen(Path.Combine(Folder, "AOrdTop.iv4")) \ IvTopLn)
    End Sub

    ''' <summary>The order screen's Copy: a Finalised order becomes an Order with nothing received, open for editing.</summary>
    <Test> Public Sub OrderScreenCopyMakesFinalisedANewOrder()
        Ord("A", 1, "N", 2, 10)
        Ord("B", 1, "P", 3, 30, 0, 6)
        ivlist0(1).CurrQtyRecv0 = "4" : ivlist0(1).TotQtyRecv0 = "10"
        saveOrder("B", 1)
        Dim L As listForm = OpenList()
        Quick(L, L.AllBut)
        Pick(L, "A1")
        L.showbut.PerformClick()
        Dim T As ordTopForm = Screen(Of ordTopForm)()
        ' The lowercase "b1" typed into the dialog is accepted as order B1.
        OnDialog(Of utilform)(Sub(f) Typed(f.TextBox, f.inputOkBut, "b1"))
        T.copyBut.PerformClick()
        loadOrder("A", 2)
        Assert.AreEqual("N", IvTopRec0.Stat0)
        Assert.AreEqual(dateday0, IvTopRec0.IDay0)
        Assert.AreEqual("SW-1G", Trim(ivlist0(1).partnum0))
        ' The Finalised order becomes an Order with nothing received and is left open for editing.
        Assert.AreEqual("", Trim(ivlist0(1).CurrQtyRecv0) & Trim(ivlist0(1).TotQtyRecv0))
        Assert.IsTrue(T.EditButPanel.Visible)
    End Sub

    <Test> Public Sub OrderScreenCopyOfCreditedIsReturnAndOutsideNumberBeeps()
        Ord("A", 1, "N", 2, 10)
        Ord("B", 1, "C", 3, 30)
        Dim L As listForm = OpenList()
        Quick(L, L.AllBut)
        Pick(L, "A1")
        L.showbut.PerformClick()
        Dim T As ordTopForm = Screen(Of ordTopForm)()
        OnDialog(Of utilform)(Sub(f) Typed(f.TextBox, f.inputOkBut, "B2"))
        T.copyBut.PerformClick()
        ' B2 does not exist, so no order is added to book A.
        Assert.AreEqual(1, FileLen(Path.Combine(Folder, "AOrdTop.iv4")) \ IvTopLn)
        OnDialog(Of utilform)(Sub(f) Typed(f.TextBox, f.inputOkBut, "B1"))
        T.copyBut.PerformClick()
        loadOrder("A", 2)
        ' A copied Credited order becomes a Return.
        Assert.AreEqual("R", IvTopRec0.Stat0)
    End Sub

    ''' <summary>No PIN set: none asked, No keeps the order. PIN set: a wrong one stops; the right one, Yes and Yes delete the highlighted order, not the focused one, and take its stock back.</summary>
    <Test> Public Sub DeleteOrderAfterPinAndConfirmation()
        Ord("A", 1, "N", 2, 100, 0, 3)
        Ord("A", 2, "N", 3, 50)
        Dim L As listForm = OpenList()
        Quick(L, L.AllBut)
        Pick(L, "A1")
        ' A1 is highlighted while A2 holds the focus, so the delete acts on A1.
        Row(L, "A2").Focused = True
        ' With no PIN set, only the confirmation is asked, and No keeps the order.
        Answer("No")
        L.delInvBut.PerformClick()
        pinSetup0.pinChange0 = "1234"
        OnDialog(Of PasswordForm)(Sub(f) Typed(f.pinBox, f.OK_Button, "99"))
        ' After the wrong PIN "99" is answered with OK, A1 is still an Order.
        Answer("OK")
        L.delInvBut.PerformClick()
        loadOrder("A", 1)
        Assert.AreEqual("N", IvTopRec0.Stat0)
        OnDialog(Of PasswordForm)(Sub(f) Typed(f.pinBox, f.OK_Button, "1234"))
        Answer("Yes")
        Answer("Yes")
        L.delInvBut.PerformClick()
        loadOrder("A", 1)
        Assert.AreEqual("* DELETED *", Trim(IvTopRec0.name0))
        ' A deleted order keeps its slot: the name reads "* DELETED *", the status is P, the
        ' record number is 1 and the lines are cleared.
        Assert.AreEqual("P1", IvTopRec0.Stat0 & Trim(IvTopRec0.recordnum0))
        Assert.AreEqual("", Trim(ivlist0(1).partnum0))
        loadone("Parts.Pbf", 0, 3, 1, 416)
        ' Part 3's on-order figure reflects the deleted line's 10 being taken back.
        Assert.AreEqual(90, Val(partrec0.OnOrder0))
        Assert.AreEqual("Finalised", Row(L, "A1").SubItems(4).Text)
        loadOrder("A", 2)
        Assert.AreEqual("N", IvTopRec0.Stat0)
    End Sub

    <Test> Public Sub NewOrderOpensTheSupplierList()
        Dim L As listForm = OpenList()
        L.newIvBut.PerformClick()
        Assert.IsTrue(Screen(Of custForm)().Visible)
        ' The supplier list opens in its new-order mode, list type 1, and the order list is
        ' hidden.
        Assert.AreEqual(1, custlisttype)
        Assert.IsFalse(L.Visible)
    End Sub

    <Test> Public Sub PurchasesListLinesOfListedOrHighlightedOrders()
        Orders()
        Dim L As listForm = OpenList()
        Quick(L, L.AllBut)
        L.salesbut.PerformClick()
        Dim S As salesForm = Screen(Of salesForm)()
        Assert.AreEqual(5, S.SalesList.Items.Count)
        Dim cable As String = ""
        For Each c As ListViewItem.ListViewSubItem In S.SalesList.Items(3).SubItems
            cable = cable & c.Text & ","
        Next
        ' Row 3 is A4's cable line with today's date, quantity 10 and cost 96.00.
        Assert.AreEqual("A4," & dateday0 & "/" & datemonth0 & "/" & dateyear0 & ",CABLE-2.5TE,Cable 2.5mm twin and earth 100m,10,96.00,", cable)
        S.ExitBut.PerformClick()
        Assert.IsTrue(L.Visible)
        Pick(L, "A2", "B1")
        ' With rows highlighted, Yes limits the purchases list to A2 and B1.
        Answer("Yes")
        L.salesbut.PerformClick()
        Assert.AreEqual(2, S.SalesList.Items.Count)
        Assert.AreEqual("B1", S.SalesList.Items(1).Text)
    End Sub

    <Test> Public Sub SavedBookSettingOpensTheListNextTime()
        Ord("B", 1, "N", 2, 10)
        Ord("C", 1, "N", 2, 10)
        Ord("A", 1, "N", 2, 10)
        Dim L As listForm = OpenList()
        L.AllActBut.PerformClick()
        Raise(L.EnteredBkCk, "OnClick", EventArgs.Empty)
        ' " c, b" is turned into "CB" when the box is left, and the saved setting comes back after
        ' a restart.
        L.bookBox.Text = " c, b"
        Raise(L.bookBox, "OnLeave", EventArgs.Empty)
        L.savebookBut.PerformClick()
        CloseAll()
        StartProgram()
        L = OpenList()
        Assert.IsTrue(L.EnteredBkCk.Checked)
        Assert.AreEqual("CB", Trim(L.bookBox.Text))
        Quick(L, L.AllBut)
        ' C1 comes before B1, in the order the books were typed, and book A is left out.
        Assert.AreEqual("C1 B1", Shown(L))
    End Sub

    <Test> Public Sub MaxButtonRestoresWidth1024()
        Dim L As listForm = OpenList()
        L.WindowState = FormWindowState.Maximized
        ' After the max button the window is back in Normal state and 1024 pixels wide.
        L.tmaxbut.PerformClick()
        Assert.AreEqual(FormWindowState.Normal, L.WindowState)
        Assert.AreEqual(1024, L.Width)
    End Sub

End Class
