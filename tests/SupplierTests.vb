''' <summary>New orders from the supplier list, replace supplier, service mark, stock book.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class SupplierTests

    ''' <summary>
    ''' The three screens of the order flow, fetched once per test and driven through their buttons.
    ''' </summary>
    Private main As ordForm
    Private cust As custForm
    Private top As ordTopForm

    <SetUp> Public Sub Fresh()
        NewCompany()
        SampleCompany()
        main = Screen(Of ordForm)()
        cust = Screen(Of custForm)()
        top = Screen(Of ordTopForm)()
    End Sub

    ''' <summary>
    ''' An order still being edited is saved before the screens are hidden, and invreturn is set
    ''' back to 0 so the next test does not inherit it.
    ''' </summary>
    <TearDown> Public Sub Done()
        If top.Visible And top.EditButPanel.Visible Then top.SaveBut.PerformClick()
        HideScreens()
        invreturn = 0
    End Sub

    ''' <summary>
    ''' Selects only the row whose Tag equals the supplier account and clicks Select, so any row
    ''' selected before is cleared.
    ''' </summary>
    Private Sub Pick(ByVal acc As Integer)
        For Each it As ListViewItem In cust.CustList.Items
            it.Selected = (it.Tag = acc)
        Next
        cust.SelectBut.PerformClick()
    End Sub

    ''' <summary>Main window, New Order, supplier picked: a new order for it opens for editing.</summary>
    Private Sub NewOrder(ByVal acc As Integer)
        main.Show()
        main.addbut.PerformClick()
        Pick(acc)
        Pump()
    End Sub

    ''' <summary>
    ''' Order n's head is read back from AOrdTop.iv4, so asserts check what was saved rather than
    ''' what the screen shows.
    ''' </summary>
    Private Function FileTop(ByVal n As Integer) As IvTopRec
        loadone("AOrdTop.iv4", 0, n, 20, IvTopLn)
        Return IvTopRec0
    End Function

    ''' <summary>
    ''' Supplier n is read back from SNamedata.bw1 in the same way.
    ''' </summary>
    Private Function Supplier(ByVal n As Integer) As CustRec
        loadone("SNamedata.bw1", 0, n, 10, custln)
        Return custrec0
    End Function

    <Test> Public Sub NewOrderFromMainWindowTakesTheSupplier()
        SaveSampleOrder("A", 1, "N", "Old", 10)
        main.Show()
        ' New Order hides the main window and lists the four sample suppliers.
        main.addbut.PerformClick()
        Assert.IsTrue(cust.Visible)
        Assert.IsFalse(main.Visible)
        Assert.AreEqual(4, cust.CustList.Items.Count)
        Pick(2)
        Pump()
        Assert.IsTrue(top.Visible And top.EditButPanel.Visible)
        Assert.IsFalse(cust.Visible)
        ' With A1 already on file, the new order is record 2. Its contact and address fields must
        ' equal the supplier's as saved, and term 30, status N, staff 1 and today's dates are
        ' expected.
        Dim s As CustRec = Supplier(2)
        Dim o As IvTopRec = FileTop(2)
        Assert.AreEqual("Harbour Hardware Supplies", Trim(o.name0))
        Assert.AreEqual(s.contact0 & s.add0 & s.city0 & s.post0 & s.ph0 & s.fax0 & s.MOB0 & s.taxnum0,
                        o.contact0 & o.add0 & o.city0 & o.post0 & o.ph0 & o.fax0 & o.MOB0 & o.taxnum0)
        Assert.AreEqual(30, Val(o.term0))
        Assert.AreEqual("N", o.Stat0)
        Assert.AreEqual(2, Val(o.Actnum0))
        Assert.AreEqual(Format(Now, "ddMMyyyy"), o.IDay0 & o.IMonth0 & o.IYear0)
        Assert.AreEqual(Format(Now, "yyyyMMdd"), o.crdate0)
        Assert.AreEqual(1, Val(o.Staff0))
        Assert.AreEqual("Harbour Hardware Supplies", top.namebox.Text)
    End Sub

    <Test> Public Sub LeavingSupplierListCreatesNothing()
        main.Show()
        main.addbut.PerformClick()
        cust.ExitBut.PerformClick()
        Assert.IsTrue(main.Visible)
        Assert.IsFalse(cust.Visible)
        ' Leaving the list before choosing writes no order file at all.
        Assert.IsFalse(File.Exists("AOrdTop.iv4"))
        NewOrder(3)
        top.SaveBut.PerformClick()
        ' From the order screen, New Order followed by Exit returns to the order screen rather
        ' than the main window, and the head file still holds one record.
        top.NewBut.PerformClick()
        Assert.IsTrue(cust.Visible)
        Assert.IsFalse(top.Visible)
        cust.ExitBut.PerformClick()
        Assert.IsTrue(top.Visible)
        Assert.IsFalse(main.Visible)
        Dim endi As Integer
        loadone("AOrdTop.iv4", endi, 1, 0, IvTopLn)
        Assert.AreEqual(1, endi)
    End Sub

    <Test> Public Sub NewOrderFromOrderScreenForCashGoesToName()
        NewOrder(3)
        top.SaveBut.PerformClick()
        top.NewBut.Select()
        top.NewBut.PerformClick()
        ' Choosing Cash Purchases puts the cursor in the name box.
        Pick(1)
        Pump()
        Assert.IsTrue(top.Visible And top.EditButPanel.Visible)
        Assert.AreEqual("Cash Purchases", Trim(FileTop(2).name0))
        Assert.AreSame(top.namebox, top.ActiveControl)
    End Sub

    <Test> Public Sub ReplaceSupplierKeepsLines()
        SaveSampleOrder("A", 1, "N", "Old", 10)
        ivlist0(1).partnum0 = "NUT-M10" : ivlist0(1).Qty0 = "5"
        saveOrder("A", 1)
        NewOrder(2)
        top.SaveBut.PerformClick()
        ' A1 is the answer for the load dialog; its order number is changed to PO-77 before
        ' Replace.
        OnDialog(Of utilform)(Sub(f)
                                  f.TextBox.Text = "A1"
                                  f.inputOkBut.PerformClick()
                              End Sub)
        top.loadoldBut.PerformClick()
        top.editBut.PerformClick()
        top.OrdBox.Text = "PO-77"
        top.replaceBut.PerformClick()
        Assert.IsTrue(cust.Visible)
        ' The order number is already saved before a new supplier is chosen.
        Assert.AreEqual("PO-77", Trim(FileTop(1).order0))
        Pick(4)
        Pump()
        Assert.IsTrue(top.Visible And top.EditButPanel.Visible)
        Assert.AreEqual("Ridge Timber and Gates", top.namebox.Text)
        ' Name, address and account switch to supplier 4, while the line saved on A1 is kept.
        Dim o As IvTopRec = FileTop(1)
        Assert.AreEqual("Ridge Timber and Gates", Trim(o.name0))
        Assert.AreEqual("220 Pacific Highway", Trim(o.add0))
        Assert.AreEqual(4, Val(o.Actnum0))
        loadOrder("A", 1)
        Assert.AreEqual("NUT-M10", Trim(ivlist0(1).partnum0))
    End Sub

    <Test> Public Sub ServiceMarksSuppliersLastOrder()
        NewOrder(1)
        top.ServiceBut.PerformClick()
        ' Service on the order of supplier 1 leaves its last order blank, while on A2 it writes A2
        ' and today's date to supplier 3.
        Assert.AreEqual("", Trim(Supplier(1).lastinv0))
        top.SaveBut.PerformClick()
        top.NewBut.PerformClick()
        Pick(3)
        Pump()
        top.ServiceBut.PerformClick()
        Assert.AreEqual("A2", Trim(Supplier(3).lastinv0))
        Assert.AreEqual(Format(Now, "dd-MM-yyyy"), Trim(Supplier(3).lastdate0))
    End Sub

    <Test> Public Sub StockBookStartsStockProgram()
        ' Stock.exe is copied into the company folder. The button returns the screen to editing,
        ' and the test waits up to 10 seconds, 100 tries of 100 ms, for Stock.log to appear.
        File.Copy(Path.Combine(RepoRoot(), "stubs", "Stock", "bin", "Debug", "net48", "Stock.exe"), Path.Combine(Folder, "Stock.exe"))
        NewOrder(2)
        top.StockBut.PerformClick()
        Assert.IsTrue(top.FindOPTPanel.Visible)
        top.loadStockbookBut.PerformClick()
        Assert.IsTrue(top.EditButPanel.Visible)
        Assert.IsFalse(top.FindOPTPanel.Visible)
        For n As Integer = 1 To 100
            If File.Exists("Stock.log") Then Exit For
            Threading.Thread.Sleep(100)
        Next
        StringAssert.StartsWith("Stock ran", File.ReadAllText("Stock.log"))
    End Sub

End Class
