''' <summary>Issue B: the order list and the order screen, opened from the main window.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class ScreenTests

    Private list As listForm
    Private top As ordTopForm

    <SetUp> Public Sub Fresh()
        NewCompany()
        SampleCompany()
        For n As Integer = 1 To 3
            SaveSampleOrder("A", n, "N", "Order " & n, 0)
            ivlist0(1).partnum0 = "BOLT-" & n : ivlist0(1).cost0 = "10" : ivlist0(1).tax0 = "10" : ivlist0(1).Qty0 = CStr(n)
            ivlist0(1).CurrQtyRecv0 = "1"
            saveOrder("A", n)
        Next
        list = Screen(Of listForm)()
        top = Screen(Of ordTopForm)()
    End Sub

    <TearDown> Public Sub Done()
        If top.Visible And top.EditButPanel.Visible Then top.SaveBut.PerformClick()
        HideScreens()
    End Sub

    Private Sub LoadTyped(ByVal typed As String)
        OnDialog(Of utilform)(Sub(f)
                                  f.TextBox.Text = typed
                                  f.inputOkBut.PerformClick()
                              End Sub)
        top.loadoldBut.PerformClick()
    End Sub

    Private Function FileTop(ByVal n As Integer) As IvTopRec
        Dim keep As IvTopRec = IvTopRec0
        loadone("AOrdTop.iv4", 0, n, 20, IvTopLn)
        FileTop = IvTopRec0
        IvTopRec0 = keep
    End Function

    <Test> Public Sub ListOpensFromMainWindowAndItsButtonsAct()
        Dim main As ordForm = Screen(Of ordForm)()
        main.Show()
        main.listbut.PerformClick()
        Assert.IsTrue(list.Visible)
        Assert.IsFalse(main.Visible)
        list.AllActBut.PerformClick()
        Assert.IsTrue(list.newIvListPanel.Visible)
        Press(list, Keys.Escape)
        Assert.IsFalse(list.newIvListPanel.Visible)
        list.Tminbut.PerformClick()
        Assert.AreEqual(FormWindowState.Minimized, list.WindowState)
        list.WindowState = FormWindowState.Normal
        list.tmaxbut.PerformClick()
        Assert.AreEqual(FormWindowState.Maximized, list.WindowState)
        list.tmaxbut.PerformClick()
        Assert.AreEqual(FormWindowState.Normal, list.WindowState)
        list.texitbut.PerformClick()
        Assert.IsFalse(list.Visible)
        Assert.IsTrue(main.Visible)
    End Sub

    <Test> Public Sub ViewShowsTheHighlightedOrder()
        ListAll()
        Assert.AreEqual(3, list.Listall.Items.Count)
        Assert.AreEqual("A2", list.Listall.Items(1).SubItems(1).Text)
        ShowRow(1)
        list.showbut.PerformClick()
        Assert.IsTrue(top.Visible)
        Assert.AreEqual("A2", top.invnumLabel.Text)
        Assert.AreEqual("Order 2", top.namebox.Text)
        Assert.AreEqual("BOLT-2", top.TextBox1.Text)
        Assert.AreEqual(CY & "22.00", top.TextBox81.Text)
        Assert.AreEqual("10", top.TextBox161.Text)
        Assert.AreEqual("2", top.TextBox241.Text)
        Assert.AreEqual("1", top.TextBox321.Text)
        Assert.IsTrue(top.OrdCk.Checked)
        Assert.AreEqual(Format(22, "c"), top.InvTotLabel.Text)
    End Sub

    <Test> Public Sub DoubleClickEnterAndRightClickOpenTheRow()
        ListAll()
        ShowRow(0)
        Raise(list.Listall, "OnDoubleClick", EventArgs.Empty)
        Assert.AreEqual("A1", top.invnumLabel.Text)
        top.FormExitBut.PerformClick()
        Assert.IsTrue(list.Visible)
        ShowRow(2)
        Press(list.Listall, Keys.Enter)
        Assert.AreEqual("A3", top.invnumLabel.Text)
        top.FormExitBut.PerformClick()
        ShowRow(1)
        Raise(list.Listall, "OnMouseClick", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        Assert.AreEqual("A2", top.invnumLabel.Text)
        Assert.IsTrue(top.Visible)
    End Sub

    <Test> Public Sub ShowNeedsExactlyOneRow()
        ListAll()
        list.Listall.SelectedIndices.Clear()
        Answer("OK")
        list.showbut.PerformClick()
        ShowRow(0)
        list.Listall.Items(1).Selected = True
        Answer("OK")
        list.showbut.PerformClick()
        Pump()
        Assert.IsTrue(AllAnswered())
        Assert.AreEqual({"A Reccord Was Not Selected", "More then one Order was Highlighted please reselect!"}, Messages.ToArray())
        Assert.IsFalse(top.Visible)
    End Sub

    <Test> Public Sub CtrlArrowsStepAndLoadOrderJumps()
        ListAll()
        ShowRow(1)
        list.showbut.PerformClick()
        Press(top, Keys.Control Or Keys.Right)
        Assert.AreEqual("A3", top.invnumLabel.Text)
        Press(top, Keys.Control Or Keys.Right)
        Assert.AreEqual("A3", top.invnumLabel.Text)
        For n As Integer = 1 To 3
            Press(top, Keys.Control Or Keys.Left)
        Next
        Assert.AreEqual("A1", top.invnumLabel.Text)
        LoadTyped("a2")
        Assert.AreEqual("A2", top.invnumLabel.Text)
        Assert.AreEqual("Order 2", top.namebox.Text)
        LoadTyped("A9")
        Assert.AreEqual("A2", top.invnumLabel.Text)
        Assert.AreEqual(2, InvNumber)
        Assert.AreEqual("Order 2", Trim(IvTopRec0.name0))
    End Sub

    <Test> Public Sub PagesScrollAndTotalsFold()
        ListAll()
        ShowRow(0)
        list.showbut.PerformClick()
        Press(top, Keys.PageDown)
        Assert.AreEqual(-420, top.invBotPanel.AutoScrollPosition.Y)
        Press(top, Keys.PageDown)
        Press(top, Keys.PageUp)
        Assert.AreEqual(-420, top.invBotPanel.AutoScrollPosition.Y)
        top.viewTotBut.PerformClick()
        Assert.AreEqual(48, top.ViewButPanel.Height)
        Assert.IsTrue(top.ReturnBut.Visible)
        top.ReturnBut.PerformClick()
        Assert.AreEqual(306, top.ViewButPanel.Height)
        top.editBut.PerformClick()
        top.VTotBut.PerformClick()
        Assert.AreEqual(50, top.EditButPanel.Height)
        top.ReturnBut.PerformClick()
        Assert.AreEqual(306, top.EditButPanel.Height)
        top.SaveBut.PerformClick()
    End Sub

    <Test> Public Sub EditLocksTheOrderInTheFileUntilSaved()
        OpenOrder(1)
        IvTopRec0.locktag0 = "1"
        saveone("AOrdTop.iv4", 0, 2, 20, IvTopLn)
        Answer("No")
        top.editBut.PerformClick()
        Assert.IsTrue(top.namebox.ReadOnly)
        Answer("Yes")
        top.editBut.PerformClick()
        StringAssert.StartsWith("This Order is tagged as being edited by another user.", Messages(1))
        Assert.AreEqual("1", FileTop(2).locktag0)
        Assert.AreEqual(RGB(215, 238, 187), top.BackColor)
        Assert.IsFalse(top.namebox.ReadOnly)
        top.SaveBut.PerformClick()
        Assert.AreEqual("0", FileTop(2).locktag0)
        Assert.AreEqual(RGB(230, 209, 173), top.BackColor)
        Press(top, Keys.F4)
        Assert.AreEqual("1", FileTop(2).locktag0)
        Press(top, Keys.Escape)
        Assert.AreEqual("0", FileTop(2).locktag0)
        Raise(top.TextBox1, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Assert.AreEqual("1", FileTop(2).locktag0)
        top.viewBut.PerformClick()
        Assert.AreEqual("0", FileTop(2).locktag0)
        Assert.IsTrue(top.namebox.ReadOnly)
    End Sub

    <Test> Public Sub EditedLinesAreSavedAndReopen()
        OpenOrder(1)
        top.editBut.PerformClick()
        Typed(top.namebox, "renamed")
        Typed(top.TextBox2, "HINGE-HD       Gate hinge")
        Typed(top.TextBox82, "11")
        Press(top.TextBox82, Keys.X)
        Typed(top.TextBox162, "10")
        Typed(top.TextBox242, "3")
        top.TextBox3.Select()
        Assert.AreEqual("10", Trim(ivlist0(2).cost0))
        Assert.AreEqual(Format(55, "c"), top.InvTotLabel.Text)
        Press(top.TextBox3, Keys.Control Or Keys.F)
        Assert.AreEqual("- Freight -", top.TextBox3.Text)
        Typed(top.TextBox83, "5")
        Typed(top.TextBox163, "10")
        top.TextBox1.Select()
        Assert.AreEqual(Format(5.5, "c"), top.LabSellLabel.Text)
        top.TextBox3.Select()
        Press(top.TextBox3, Keys.Control Or Keys.B)
        Assert.AreEqual("", Trim(ivlist0(3).partnum0))
        top.TextBox1.Select()
        Press(top.TextBox1, Keys.Control Or Keys.Insert)
        Assert.AreEqual("BOLT-2", Trim(ivlist0(2).partnum0))
        Assert.AreEqual("HINGE-HD", Trim(ivlist0(3).partnum0))
        Press(top.TextBox1, Keys.Control Or Keys.Delete)
        Assert.AreEqual("BOLT-2", Trim(ivlist0(1).partnum0))
        Assert.AreEqual(Format(55, "c"), top.InvTotLabel.Text)
        top.WordRapCk.Checked = True
        top.TextBox4.Select()
        top.TextBox4.Text = New String("W"c, 50) & " LONGWORDS"
        Raise(top.TextBox4, "OnKeyUp", New KeyEventArgs(Keys.S))
        Assert.AreEqual("LONGWORDS", top.TextBox5.Text)
        Assert.AreEqual(New String("W"c, 50), top.TextBox4.Text)
        top.SaveBut.PerformClick()
        top.FormExitBut.PerformClick()
        Assert.AreEqual("Renamed", Trim(list.Listall.Items(1).SubItems(3).Text))
        list.showbut.PerformClick()
        Assert.AreEqual("Renamed", top.namebox.Text)
        Assert.AreEqual("HINGE-HD       Gate hinge", top.TextBox2.Text)
        Assert.AreEqual(CY & "33.00", top.TextBox82.Text)
        Assert.AreEqual("3", top.TextBox242.Text)
        Assert.AreEqual("0", FileTop(2).locktag0)
    End Sub

    <Test> Public Sub HeaderBoxesKeepTheirRules()
        OpenOrder(0)
        top.editBut.PerformClick()
        Typed(top.DayBox, "0")
        Typed(top.MonBox, "13")
        Typed(top.YearBox, "24")
        Typed(top.TermBox, "3")
        Typed(top.AgeBox, "x")
        Typed(top.StaffBox, "77")
        Typed(top.PostBox, "")
        Typed(top.CityBox, "mayfield")
        top.namebox.Select()
        Assert.AreEqual({dateday0, datemonth0, dateyear0, "05", "D", "01"}, {top.DayBox.Text, top.MonBox.Text, top.YearBox.Text, top.TermBox.Text, top.AgeBox.Text, top.StaffBox.Text})
        Assert.AreEqual("Staff = Ann Baker", top.salespL.Text)
        Assert.AreEqual("Mayfield", top.CityBox.Text)
        Assert.AreEqual("2304", Trim(top.PostBox.Text))
        Typed(top.StaffBox, "2")
        Typed(top.AgeBox, "M")
        top.namebox.Select()
        Assert.AreEqual("Staff = Bill Nguyen", top.salespL.Text)
        top.SaveBut.PerformClick()
        Assert.AreEqual("M", FileTop(1).md0)
        Assert.AreEqual("05", FileTop(1).term0)
    End Sub

    <Test> Public Sub FinalisedSuppliedAndCreditedRefuseLineEdits()
        For n As Integer = 1 To 3
            loadOrder("A", n)
            IvTopRec0.Stat0 = Mid("PDC", n, 1)
            saveOrder("A", n)
        Next
        ListAll()
        For n As Integer = 0 To 2
            ShowRow(n)
            list.showbut.PerformClick()
            top.editBut.PerformClick()
            Answer("OK")
            Raise(top.TextBox1, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            top.TextBox1.Select()
            Press(top.TextBox1, Keys.Control Or Keys.B)
            Assert.AreEqual("BOLT-" & (n + 1), Trim(ivlist0(1).partnum0))
            top.SaveBut.PerformClick()
            top.FormExitBut.PerformClick()
        Next
        Assert.IsTrue(AllAnswered())
        StringAssert.StartsWith("Parts on Filled Orders can not be changed.", Messages(0))
        StringAssert.StartsWith("Parts on Supplied Orders can not be changed.", Messages(1))
        StringAssert.StartsWith("Parts on Credited Returns can not be changed.", Messages(2))
    End Sub

End Class
