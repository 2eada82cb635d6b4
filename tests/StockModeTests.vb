Imports System.Drawing
''' <summary>Stock mode, picking parts from the part file onto an order.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class StockModeTests

    ''' <summary>
    ''' The order screen under test, fetched once per test in Fresh and used by every helper below.
    ''' </summary>
    Private top As ordTopForm

    ''' <summary>
    ''' Each test starts on order A1 of Harbour Hardware Supplies with all parts, all suppliers and
    ''' scanning ticked and this-supplier-only unticked. The list contents asserted below depend on
    ''' these ticks.
    ''' </summary>
    <SetUp> Public Sub Fresh()
        NewCompany()
        SampleCompany()
        SaveSampleOrder("A", 1, "N", "Harbour Hardware Supplies", 0)
        top = Screen(Of ordTopForm)()
        FILENAME = ""
        top.allPartsOpt.Checked = True
        top.AllSuppCk.Checked = True
        top.TSuppCk.Checked = False
        top.ScanCk.Checked = True
        OpenOrder(0)
    End Sub

    ''' <summary>
    ''' The view button is clicked only while the screen is still shown. Timer1 is stopped before
    ''' the screens are hidden so it does not keep firing into the next test.
    ''' </summary>
    <TearDown> Public Sub Done()
        If top.Visible Then top.viewBut.PerformClick()
        top.Timer1.Enabled = False
        HideScreens()
    End Sub

    ''' <summary>
    ''' Sends one character through the control's OnKeyPress so its key handlers run without a real
    ''' keyboard; ChrW(13) is the Enter key.
    ''' </summary>
    Private Sub Key(ByVal c As Control, ByVal ch As Char)
        Raise(c, "OnKeyPress", New KeyPressEventArgs(ch))
    End Sub

    ''' <summary>
    ''' A single click at point (5, 5) with no wheel movement; the name chooses OnMouseDown or
    ''' OnMouseClick.
    ''' </summary>
    Private Sub Mouse(ByVal c As Control, ByVal name As String, ByVal b As MouseButtons)
        Raise(c, name, New MouseEventArgs(b, 1, 5, 5, 0))
    End Sub

    ''' <summary>
    ''' Returns the part numbers shown, from column 1 of each row, trimmed because list text can
    ''' carry trailing spaces.
    ''' </summary>
    Private Function Listed() As String()
        Return Enumerable.Range(0, top.PartsList.Items.Count).Select(Function(n) Trim(top.PartsList.Items(n).SubItems(1).Text)).ToArray()
    End Function

    ''' <summary>
    ''' Array.IndexOf gives -1 when the part is not listed, and Items(-1) then throws, so only a
    ''' listed part can be highlighted. The row is both focused and selected before the click, so
    ''' handlers reading either one see it.
    ''' </summary>
    Private Sub Highlight(ByVal partnum As String)
        Dim n As Integer = Array.IndexOf(Listed(), partnum)
        top.PartsList.Items(n).Focused = True
        top.PartsList.Items(n).Selected = True
        Raise(top.PartsList, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Double clicking the highlighted row is what puts the part onto the open order in these
    ''' tests.
    ''' </summary>
    Private Sub Pick(ByVal partnum As String)
        Highlight(partnum)
        Raise(top.PartsList, "OnDoubleClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Fields of order line n in the order part number, name, cost, tax, quantity, so index 4 is
    ''' the quantity.
    ''' </summary>
    Private Function LineOf(ByVal n As Integer) As String()
        Return {Trim(ivlist0(n).partnum0), Trim(ivlist0(n).partname0), Trim(ivlist0(n).cost0), Trim(ivlist0(n).tax0), Trim(ivlist0(n).Qty0)}
    End Function

    ''' <summary>
    ''' Like every OnDialog call here, this is set up before the click that opens the dialog, which
    ''' then gets the text and OK.
    ''' </summary>
    Private Sub Input(ByVal typed As String)
        OnDialog(Of utilform)(Sub(f)
                                  f.TextBox.Text = typed
                                  f.inputOkBut.PerformClick()
                              End Sub)
    End Sub

    ''' <summary>
    ''' The same pattern for the part form: the edit is applied and OK clicked once the form opens.
    ''' </summary>
    Private Sub EditPart(ByVal edit As Action(Of partInputForm))
        OnDialog(Of partInputForm)(Sub(f)
                                       edit(f)
                                       f.OK_Button.PerformClick()
                                   End Sub)
    End Sub

    ''' <summary>Stock, F3 and Ctrl+S enter stock mode, Esc and Exit leave it; colours, sort, details, size.</summary>
    <Test> Public Sub StockModeListsPartsWithColoursAndDetails()
        ' On order A2, of Cash Purchases, the parts of this supplier only are none.
        SaveSampleOrder("A", 2, "N", "Cash Purchases", 0)
        ' Account 00001 makes A2 an order of Cash Purchases. Ctrl+Right then moves the screen onto
        ' A2 before Stock is pressed.
        IvTopRec0.Actnum0 = "00001" : saveOrder("A", 2)
        Press(top, Keys.Control Or Keys.Right)
        top.StockBut.PerformClick()
        Assert.IsTrue(top.FindOPTPanel.Visible And Not top.EditTopPanel.Visible)
        Assert.AreEqual(RGB(241, 221, 158), top.BackColor)
        ' The parts are listed in part number order by default. A click on column 2, the
        ' description, re-sorts them below, and column 1 restores the order.
        Assert.AreEqual({"BOLT-M10", "CABLE-2.5TE", "GATE-KIT", "HINGE-HD", "NUT-M10", "SW-1G", "TIMBER-SO", "WASH-M10"}, Listed())
        Dim fore = Function(n As Integer) top.PartsList.Items(n).ForeColor
        Assert.AreEqual({RGB(74, 74, 74), RGB(255, 118, 0), Color.DarkGreen, Color.Firebrick, Color.Red}, {fore(0), fore(3), fore(4), fore(6), fore(7)})
        Assert.AreEqual(Color.FromArgb(230, 255, 255), top.PartsList.Items(1).BackColor)
        Highlight("NUT-M10")
        Pump(500)
        ' NUT-M10's details appear after the Pump, and the date label shows today as
        ' day-month-year.
        Assert.AreEqual({"30", "10", "", "A2", "10", "0", Format(Now, "dd-MM-yyyy")}, {top.stocklabel.Text, top.BOrderLabel.Text, top.onOrderLabel.Text, top.binLabel.Text, top.packLabel.Text, top.reorderLabel.Text, top.DateLabel.Text})
        Raise(top.PartsList, "OnColumnClick", New ColumnClickEventArgs(2))
        Assert.AreEqual({"BOLT-M10", "CABLE-2.5TE", "HINGE-HD", "GATE-KIT", "SW-1G", "NUT-M10", "TIMBER-SO", "WASH-M10"}, Listed())
        ' Scanning into that empty list, then back to all suppliers.
        top.TSuppCk.Select()
        ' The tick is focused first and then clicked; with only this supplier's parts shown, Cash
        ' Purchases has none.
        Raise(top.TSuppCk, "OnClick", EventArgs.Empty)
        Assert.AreEqual(0, Listed().Length)
        top.ScanBox.Text = "BOLT-M10"
        Key(top.ScanBox, ChrW(13))
        Raise(top.AllSuppCk, "OnClick", EventArgs.Empty)
        Raise(top.PartsList, "OnColumnClick", New ColumnClickEventArgs(1))
        Press(top, Keys.Control Or Keys.Down)
        ' Ctrl+Down and Ctrl+Up switch the stock panel between 616 and 175 pixels high.
        Assert.AreEqual(616, top.StockPanel.Height)
        Press(top, Keys.Control Or Keys.Up)
        Assert.AreEqual(175, top.StockPanel.Height)
        ' Esc leaves stock mode and brings back the order screen's own colour. F3, the Stock
        ' button and Ctrl+S from the line box each re-enter stock mode.
        Press(top, Keys.Escape)
        Assert.AreEqual(RGB(215, 238, 187), top.BackColor)
        Press(top, Keys.F3)
        Assert.IsTrue(top.StockPanel.Visible)
        top.ExitStockBut.PerformClick()
        Assert.IsTrue(top.EditTopPanel.Visible)
        top.TextBox1.Select()
        Press(top.TextBox1, Keys.Control Or Keys.S)
        Assert.IsTrue(top.StockPanel.Visible)
    End Sub

    ''' <summary>F5 or the file box lists part files; Enter or double click loads and stores one; Reload.</summary>
    <Test> Public Sub FileBoxLoadsTheChosenPartFile()
        clearpart(partrec0)
        partrec0.recordNum0 = "1" : partrec0.partnum0 = "PIPE-20"
        ' Spare.Pbf gets one record, PIPE-20, so choosing that file shows a list of exactly one
        ' part.
        saveone("Spare.Pbf", 0, 1, 1, 416)
        top.StockBut.PerformClick()
        Press(top, Keys.F5)
        ' Both .Pbf files in the folder are offered, with Parts.Pbf, the file in use, already
        ' chosen.
        Assert.AreEqual({"Parts.Pbf", "Spare.Pbf"}, top.FileListBox.Items.Cast(Of String)().ToArray())
        Assert.AreEqual("Parts.Pbf", top.FileListBox.Text)
        top.FileListBox.SetSelected(1, True)
        Press(top.FileListBox, Keys.Enter)
        Assert.IsFalse(top.FileListBox.Visible)
        Assert.AreEqual({"PIPE-20"}, Listed())
        ' Loading the chosen file also stores its name, without extension, in the company setup.
        loadone("ordSetup1.fil", 0, 1, 7, compsetupln)
        Assert.AreEqual("Spare", Trim(CompSetup0.PartFileName0))
        ' Focusing the file box is enough to open the file list again.
        top.fileBox.Select()
        Assert.IsTrue(top.FileListBox.Visible)
        top.FileListBox.SetSelected(0, True)
        Raise(top.FileListBox, "OnDoubleClick", EventArgs.Empty)
        Assert.AreEqual(8, Listed().Length)
        ' partrec0 still holds PIPE-20 and is written as record 9 of Parts.Pbf. Reload reads the
        ' file again, so the list grows from 8 to 9.
        partrec0.recordNum0 = "9"
        saveone("Parts.Pbf", 0, 9, 1, 416)
        top.reloadBut.PerformClick()
        Assert.AreEqual(9, Listed().Length)
    End Sub

    ''' <summary>Find (=), Refind (+) and Scan (#) with the ticked fields; the list filters; saved ticks.</summary>
    <Test> Public Sub ScanFindRefindAndFiltersNarrowTheList()
        top.StockBut.PerformClick()
        ' The = key starts a find and + a refind. The find for galv matches the three galvanised
        ' parts by description, and the refind for nut searches only within those.
        Press(top, Keys.Oemplus)
        top.ScanBox.Text = "galv"
        top.OkScanBut.PerformClick()
        Assert.AreEqual({"BOLT-M10", "NUT-M10", "WASH-M10"}, Listed())
        Press(top, Keys.Add)
        top.ScanBox.Text = "nut"
        Key(top.ScanBox, ChrW(13))
        Assert.AreEqual({"NUT-M10"}, Listed())
        ' Setting the text to # brings back all eight parts without pressing Enter.
        top.ScanBox.Text = "#"
        Assert.AreEqual(8, Listed().Length)
        ' The reorder filter leaves three parts. An empty find with FindCk ticked keeps that
        ' filtered list, and the back-order filter narrows it to NUT-M10.
        top.ReOderOpt.PerformClick()
        Assert.AreEqual({"HINGE-HD", "NUT-M10", "WASH-M10"}, Listed())
        top.FindCk.Checked = True
        top.ScanBox.Text = ""
        top.OkScanBut.PerformClick()
        Assert.AreEqual({"HINGE-HD", "NUT-M10", "WASH-M10"}, Listed())
        top.BkOrderOpt.PerformClick()
        Assert.AreEqual({"NUT-M10"}, Listed())
        top.allPartsOpt.PerformClick()
        ' This-supplier-only leaves three parts even after all parts is chosen again.
        Raise(top.TSuppCk, "OnClick", EventArgs.Empty)
        Assert.AreEqual({"BOLT-M10", "NUT-M10", "WASH-M10"}, Listed())
        Raise(top.AllSuppCk, "OnClick", EventArgs.Empty)
        top.groupCk.Checked = True
        top.descripCk.Checked = False
        ' Saving the ticks writes them to ordSetup1.fil as "1" or "0" for part number, description
        ' and group.
        top.SavefindsetBut.PerformClick()
        loadone("ordSetup1.fil", 0, 1, 7, compsetupln)
        Assert.AreEqual({"1", "0", "1"}, {CompSetup0.findpartnum0, CompSetup0.findpartdes0, CompSetup0.findpartgroup0})
    End Sub

    ''' <summary>Double click, F6 scan and Enter, and Select add parts; repeats, links and builds.</summary>
    <Test> Public Sub AddedPartsFillTheNextBlankLines()
        top.StockBut.PerformClick()
        ' The line gets the supplier's own number HH-B1050 and the part's cost and tax with
        ' quantity 1, and the line box shows that number too.
        Pick("BOLT-M10")
        Assert.AreEqual({"HH-B1050", "Bolt M10 x 50 galvanised", "0.45", "10", "1"}, LineOf(1))
        StringAssert.StartsWith("HH-B1050 ", top.TextBox1.Text)
        Press(top, Keys.F6)
        Raise(top.ScanBox, "OnClick", EventArgs.Empty)
        ' Typing n into the scan box moves focus to row 4, NUT-M10, the first listed part number
        ' starting with n.
        Key(top.ScanBox, "n"c)
        Assert.AreEqual(4, top.PartsList.FocusedItem.Index)
        ' The arrow moves off NUT-M10; typing on ("nu") finds it again.
        top.PartsList.Select()
        KeyStroke(top.PartsList, "Down")
        Pump(500)
        ' After the arrow moves off, typing u goes on searching as nu, so focus returns to row 4.
        Key(top.PartsList, "u"c)
        Assert.AreEqual(4, top.PartsList.FocusedItem.Index)
        top.ScanBox.Text = "NUT-M10"
        Key(top.ScanBox, ChrW(13))
        Assert.AreEqual({"NUT-M10", "Nut M10 galvanised", "0.12", "10", "1"}, LineOf(2))
        Highlight("BOLT-M10")
        top.ScanBox.Text = "bolt-m10"
        top.OkScanBut.PerformClick()
        Assert.AreEqual("2", LineOf(1)(4))
        Answer("Yes")
        Pick("HINGE-HD")
        Assert.AreEqual("3", LineOf(1)(4))
        top.collateCk.Checked = True
        Pick("BOLT-M10")
        Assert.AreEqual({"HH-B1050", "1"}, {LineOf(3)(0), LineOf(3)(4)})
        top.collateCk.Checked = False
        Answer("Yes")
        Pick("GATE-KIT")
        Assert.IsTrue(AllAnswered())
        StringAssert.StartsWith(">BUILD FOR< Gate kit", LineOf(4)(1))
        Assert.AreEqual({"HINGE-HD", "1", "NUT-M10", "8"}, {LineOf(5)(0), LineOf(5)(4), LineOf(6)(0), LineOf(6)(4)})
        StringAssert.StartsWith(">BUILD END<", LineOf(7)(1))
        Assert.AreEqual("", LineOf(8)(0))
        ' Bolts again at a typed price: a line of their own, the first keeps its price.
        top.AskPriceCk.Checked = True
        Input("0.5")
        Pick("BOLT-M10")
        Assert.AreEqual({"0.45", "HH-B1050", "0.5"}, {LineOf(1)(2), LineOf(8)(0), LineOf(8)(2)})
    End Sub

    ''' <summary>Quantity and cost asked when the part or a tick says so; too big, empty, full, supplied.</summary>
    <Test> Public Sub AskedQuantityAndCostAndRefusals()
        SaveSampleOrder("A", 3, "D", "Supplied", 0)
        SaveSampleOrder("A", 2, "N", "Full", 0)
        For n As Integer = 1 To 78
            ivlist0(n).partname0 = "Line " & n
        Next
        saveOrder("A", 2)
        Press(top, Keys.Control Or Keys.Right)
        top.StockBut.PerformClick()
        ' The answers are queued in the order the dialogs appear. 1000000 is refused with the
        ' quantity message and OK, then 3box is taken as the quantity.
        Input("1000000")
        Answer("OK")
        Input("3box")
        Pick("CABLE-2.5TE")
        ' The typed quantity is stored in upper case as 3BOX.
        Assert.AreEqual({"CABLE-2.5TE", "Cable 2.5mm twin and earth 100m", "96", "10", "3BOX"}, LineOf(79))
        top.askQutCk.Checked = True
        OnDialog(Of utilform)(Sub(f) f.Close())
        Pick("BOLT-M10")
        Assert.AreEqual("", LineOf(80)(0))
        top.askQutCk.Checked = False
        ' For TIMBER-SO, 99999999 is refused with the price message before 84 is accepted; the
        ' line then holds cost 42 and quantity 2.
        Input("99999999")
        Answer("OK")
        Input("84")
        Pick("TIMBER-SO")
        Assert.AreEqual({"TIMBER-SO", "Special order hardwood post", "42", "10", "2"}, LineOf(80))
        Assert.IsFalse(top.StockPanel.Visible)
        Answer("OK")
        top.StockBut.PerformClick()
        Press(top, Keys.F2)
        Press(top, Keys.Control Or Keys.Right)
        top.StockBut.PerformClick()
        Answer("OK")
        Pick("BOLT-M10")
        Assert.AreEqual("", LineOf(1)(0))
        Assert.IsTrue(AllAnswered())
        ' The four messages are expected in the order the refusals happened above.
        StringAssert.StartsWith("Quantity to big!", Messages(0))
        StringAssert.StartsWith("Price to big!", Messages(1))
        Assert.AreEqual("BW did not find a blank line on this Order or Order full", Messages(2))
        StringAssert.StartsWith("Parts on Filled Orders or Credited Returns", Messages(3))
    End Sub

    ''' <summary>Hot keys show captions and colours, scan or find with their own ticks, and are set by right click.</summary>
    <Test> Public Sub HotKeysFindAndAreEdited()
        top.StockBut.PerformClick()
        top.hotkeyBut.PerformClick()
        ' Captions come from the sample hot keys, and b1 is drawn with a blue border.
        Assert.AreEqual({"Bolts", "Electrical", "Hardware"}, {top.b1.Text, top.b3.Text, top.m1.Text})
        Assert.AreEqual(Color.Blue, top.b1.FlatAppearance.BorderColor)
        ' A left press on a hot key runs its find at once: b3 lists the two electrical parts and
        ' b4 narrows them to the cable. These finds use the key's own ticks, so groupCk stays
        ' unticked.
        Mouse(top.b3, "OnMouseDown", MouseButtons.Left)
        Assert.AreEqual({"CABLE-2.5TE", "SW-1G"}, Listed())
        Assert.IsFalse(top.groupCk.Checked)
        Mouse(top.b4, "OnMouseDown", MouseButtons.Left)
        Assert.AreEqual({"CABLE-2.5TE"}, Listed())
        OnDialog(Of HotKeyEditForm)(Sub(f)
                                        f.captionBox.Text = "Nut M10"
                                        f.findBox.Text = "nut-m10"
                                        f.OK_Button.PerformClick()
                                    End Sub)
        Mouse(top.b2, "OnMouseDown", MouseButtons.Right)
        Assert.AreEqual("Nut M10", top.b2.Text)
        Mouse(top.b2, "OnMouseDown", MouseButtons.Left)
        Assert.AreEqual("NUT-M10", LineOf(1)(0))
        ' m2 switches the keys to another menu, where b1 reads Hinges.
        top.m2.PerformClick()
        Assert.AreEqual("Hinges", top.b1.Text)
        Answer("OK")
        ' The HotKey Menu box is found by its title on a 50 ms timer, since the right press on m2
        ' does not return until that box is closed. The timer is disposed once it does.
        Dim t As New Timer With {.Interval = 50, .Enabled = True}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Text.StartsWith("HotKey Menu")).ToList()
                                   f.Controls.OfType(Of TextBox)().First().Text = "Fixings"
                                   f.AcceptButton.PerformClick()
                               Next
                           End Sub
        Mouse(top.m2, "OnMouseDown", MouseButtons.Right)
        t.Dispose()
        Loadhotkeys("hotkeys.fil", 0, hotln)
        ' The saved find text keeps the case it was typed in, nut-m10, and record 162 holds the
        ' renamed menu.
        Assert.AreEqual({"nut-m10", "Fixings", "Parts"}, {Trim(hotkey0(2).finddata0), Trim(hotkey0(162).caption0), Trim(hotkey0(162).finddata0)})
        ' With hotkeyCk saved as ticked, F3 opens stock mode on the hot key panel.
        top.hotkeyCk.Checked = True
        top.SavefindsetBut.PerformClick()
        Press(top, Keys.Escape)
        Assert.IsFalse(top.HotKeyPanel.Visible)
        Press(top, Keys.F3)
        Assert.IsTrue(top.HotKeyPanel.Visible)
    End Sub

    ''' <summary>Add Part, Edit Part and right click (PIN on a new order) save through partInputForm, empty boxes blank.</summary>
    <Test> Public Sub PartsAreAddedAndEditedInThePartFile()
        top.StockBut.PerformClick()
        ' Add Part saves PIPE-20 as record 9 after the eight sample parts, and the record carries
        ' supplier account 00002.
        EditPart(Sub(f) f.PartNumBox.Text = "PIPE-20")
        top.PAddBut.PerformClick()
        CollectionAssert.Contains(Listed(), "PIPE-20")
        loadone("Parts.Pbf", 0, 9, 1, 416)
        Assert.AreEqual({"PIPE-20", "00002"}, {Trim(partrec0.partnum0), Trim(partrec0.SuppAct0)})
        Highlight("NUT-M10")
        EditPart(Sub(f) f.DesBox.Text = "Nut M10 zinc")
        top.PEditBut.PerformClick()
        ' The edited description shows in row 4 with a trailing space.
        Assert.AreEqual("Nut M10 zinc ", top.PartsList.Items(4).SubItems(2).Text)
        top.viewBut.PerformClick()
        ' A PIN is set and A1 is copied to a new order. Opening Stock there asks for the PIN,
        ' after which a right click on a part opens the part form for it.
        pinSetup0.pinChange0 = "4321"
        Input("A1")
        top.copyBut.PerformClick()
        top.StockBut.PerformClick()
        OnDialog(Of PasswordForm)(Sub(f)
                                      f.pinBox.Text = "4321"
                                      f.OK_Button.PerformClick()
                                  End Sub)
        EditPart(Sub(f) f.BinBox.Text = "Z9")
        Highlight("BOLT-M10")
        Mouse(top.PartsList, "OnMouseClick", MouseButtons.Right)
        Assert.IsTrue(AllAnswered())
        loadone("Parts.Pbf", 0, 1, 1, 416)
        Assert.AreEqual("Z9", Trim(partrec0.bin0))
        top.reloadBut.PerformClick()
        Assert.AreEqual(RGB(74, 74, 74), top.PartsList.Items(0).ForeColor)
        ' No byte of Parts.Pbf is zero, so boxes left empty on the form are written as blanks.
        Assert.AreEqual(-1, Array.IndexOf(File.ReadAllBytes("Parts.Pbf"), CByte(0)))
        loadone("Parts.Pbf", 0, 2, 1, 416)
        Assert.AreEqual("Nut M10 zinc", Trim(partrec0.partname0))
    End Sub

    ''' <summary>Sales shows the part's purchases by month for three tax years from the .Pbs files.</summary>
    <Test> Public Sub SalesShowsThePartsPurchasesByMonth()
        ' ReDim to 12 gives slots 0 to 12; only slot 3, March, is filled.
        ReDim salefileRec0.salesmonth0(12)
        With salefileRec0.salesmonth0(3)
            .partcost0 = "4.5" : .partSoldEx0 = "4.5" : .partsold0 = "4.95" : .partsoldQut0 = "10"
        End With
        ' The sales file of the tax year two back gets record 1, which the sales view then shows
        ' for BOLT-M10, the first part.
        saveone("Parts" & (Val(taxyear) - 2) & ".Pbs", 0, 1, 24, saleLn)
        top.StockBut.PerformClick()
        Highlight("BOLT-M10")
        Dim rows As ListView.ListViewItemCollection = Nothing
        ' The form's rows are kept before it is closed, since the sales button does not return
        ' until then.
        OnDialog(Of viewform)(Sub(f)
                                  rows = f.salesList.Items
                                  f.Close()
                              End Sub)
        top.salesBut.PerformClick()
        Dim row = Function(n As Integer) String.Join(" ", rows(n).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(x) x.Text))
        ' Three tax years give 42 rows. Row 31 is March of the oldest year and row 41 is its
        ' total, with amounts shown to two places, so 4.5 appears as 4.50.
        Assert.AreEqual(42, rows.Count)
        Assert.AreEqual((Val(taxyear) - 2) & " " & MonthName(3, True) & " 4.50 4.50 4.95 10", row(31))
        Assert.AreEqual(" Total 4.50 4.50 4.95 10", row(41))
    End Sub

    ''' <summary>The yellow picture button shows the part's picture; the panel moves, grows and closes.</summary>
    <Test> Public Sub PictureShowsMovesAndCloses()
        top.StockBut.PerformClick()
        Highlight("CABLE-2.5TE")
        Pump(500)
        ' The picture button turns yellow for CABLE-2.5TE, whose picture is 160 pixels wide.
        Assert.AreEqual(Color.Yellow, top.showPictBut.BackColor)
        top.showPictBut.PerformClick()
        Assert.AreEqual(160, top.PictureBox1.Image.Width)
        ' Down moves the panel to 313, max widens it to 566, and picBut widens it to the form's
        ' width less 20.
        top.dnpicbut.PerformClick()
        Assert.AreEqual(313, top.picturePanel.Top)
        top.maxpicBut.PerformClick()
        Assert.AreEqual(566, top.picturePanel.Width)
        top.picBut.PerformClick()
        Assert.AreEqual(top.Width - 20, top.picturePanel.Width)
        top.exPicbut.PerformClick()
        Assert.IsFalse(top.picturePanel.Visible)
        ' A picture file that is gone shows nothing.
        File.Delete(Path.Combine("Pictures", "cable.jpg"))
        top.showPictBut.PerformClick()
        Assert.IsFalse(top.picturePanel.Visible)
    End Sub

End Class
