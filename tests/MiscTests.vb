''' <summary>Supplier notes, spelling, documents, dialing and help.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class MiscTests

    ''' <summary>
    ''' The order list screen, fetched fresh in Fresh for each test.
    ''' </summary>
    Private list As listForm
    Private top As ordTopForm
    ''' <summary>
    ''' Collects each word the spell dialog reports, in the order the dialogs appear; Fresh clears
    ''' it so every test starts with an empty list.
    ''' </summary>
    Private seen As New List(Of String)

    ''' <summary>
    ''' Builds a new sample company with two saved orders, A1 and A2, before fetching the screens,
    ''' so both screens start from these records.
    ''' </summary>
    <SetUp> Public Sub Fresh()
        NewCompany()
        SampleCompany()
        SaveSampleOrder("A", 1, "N", "Order 1", 0)
        SaveSampleOrder("A", 2, "N", "Order 2", 0)
        list = Screen(Of listForm)()
        top = Screen(Of ordTopForm)()
        seen.Clear()
    End Sub

    <TearDown> Public Sub Done()
        ' Saves only when the order screen was left in the middle of an edit, which is when the
        ' edit button panel is showing.
        If top.Visible And top.EditButPanel.Visible Then top.SaveBut.PerformClick()
        HideScreens()
    End Sub

    ''' <summary>Answers the next spell dialog: Replace with word, or Cancel when word is Nothing.</summary>
    Private Sub Spell(ByVal word As String)
        ' Registers the answer before the click that opens the dialog, so calls queue in the order
        ' the dialogs are expected.
        OnDialog(Of C1.Win.C1Spell.C1Spell.SpellDialog)(
            Sub(f)
                ' Strips the dialog's prefix from its first label, so "Not in dictionary: Smiht"
                ' is recorded as "Smiht".
                seen.Add(f.Controls.OfType(Of Label)().First().Text.Replace("Not in dictionary: ", ""))
                ' Puts the replacement into the dialog's text box; a Cancel answer leaves the box
                ' as it is.
                If word IsNot Nothing Then f.Controls.OfType(Of TextBox)().First().Text = word
                f.Controls.OfType(Of Button)().First(Function(b) b.Text = If(word Is Nothing, "Cancel", "Replace")).PerformClick()
            End Sub)
    End Sub

    <Test> Public Sub NotesAreKeptForTheSupplierAndSpellChecked()
        OpenOrder(0)
        top.editBut.PerformClick()
        top.noteBut.PerformClick()
        Assert.AreEqual("", top.NotesBox.Text)
        top.NotesBox.Text = "Delivres on Tuesday"
        ' Queues one replacement and then the OK for the closing message, both ahead of the click
        ' that starts the check.
        Spell("Delivers")
        Answer("OK")
        top.spellnoteBut.PerformClick()
        Assert.AreEqual("Delivers on Tuesday", top.NotesBox.Text)
        StringAssert.Contains("SPELL CHECKING FINISHED", Messages(0))
        top.noteexitBut.PerformClick()
        Assert.IsFalse(top.Notepanel.Visible)
        ' Reads the notes record back from the file, which shows the notes were written when the
        ' notes panel closed and not only on Save.
        loadone("SNameNote.bw1", 0, 2, 12, 2000)
        ' Trim lets the comparison ignore any surrounding spaces in the stored field.
        Assert.AreEqual("Delivers on Tuesday", Trim(notes0.TextNotes0))
        top.SaveBut.PerformClick()
        top.FormExitBut.PerformClick()
        ' Focusing and selecting the second row makes Show open A2; its notes panel then shows the
        ' same text, so the notes are not tied to order A1.
        list.Listall.SelectedIndices.Clear()
        list.Listall.Items(1).Focused = True
        list.Listall.Items(1).Selected = True
        list.showbut.PerformClick()
        Assert.AreEqual("A2", top.invnumLabel.Text)
        top.editBut.PerformClick()
        top.noteBut.PerformClick()
        Assert.AreEqual("Delivers on Tuesday", top.NotesBox.Text)
    End Sub

    ''' <summary>Order 1 with unknown words in the name, the address and two lines (line 2 from a part file).</summary>
    Private Sub MisspeltOrder()
        ' Plants four unknown words: two in the header (name and address) and one in each of two
        ' lines.
        loadOrder("A", 1)
        IvTopRec0.name0 = "Smiht Hardware"
        IvTopRec0.add0 = "12 Wharf Stret"
        ivlist0(1).partnum0 = "BOLT-M10" : ivlist0(1).partname0 = "Bolt galvanised" : ivlist0(1).Qty0 = "1"
        ivlist0(2).partnum0 = "GALV-M10" : ivlist0(2).partname0 = "Washr flat" : ivlist0(2).Qty0 = "1"
        ivlist0(2).FileName0 = "Parts" : ivlist0(2).recordNum0 = "3"
        saveOrder("A", 1)
        OpenOrder(0)
        top.editBut.PerformClick()
    End Sub

    <Test> Public Sub SpellCheckGoesThroughHeaderAndLines()
        MisspeltOrder()
        Spell("Smith") : Spell("Street") : Spell("galvanized") : Spell("Washer")
        Answer("OK")
        top.spellBut.PerformClick()
        Pump()
        ' The recorded order proves the check runs through the header before the lines.
        Assert.AreEqual({"Smiht", "Stret", "galvanised", "Washr"}, seen.ToArray())
        Assert.AreEqual("Smith Hardware", top.namebox.Text)
        Assert.AreEqual("12 Wharf Street", top.addBox.Text)
        Assert.AreEqual("Bolt galvanized", Trim(ivlist0(1).partname0))
        Assert.AreEqual("BOLT-M10       Bolt galvanized", top.TextBox1.Text)
        ' The part number "GALV-M10" comes through unchanged.
        Assert.AreEqual("GALV-M10", Trim(ivlist0(2).partnum0))
        StringAssert.EndsWith(" Washer flat", top.TextBox2.Text)
        StringAssert.Contains("SPELL CHECKING FINISHED", Messages(0))
    End Sub

    <Test> Public Sub SpellCancelStopsTheCheck()
        MisspeltOrder()
        ' Only one dialog ever appears: cancelling the first word ends the check, so the second
        ' Cancel is never used.
        Spell(Nothing) : Spell(Nothing)
        top.spellBut.PerformClick()
        Pump()
        Assert.AreEqual({"Smiht"}, seen.ToArray())
        Assert.AreEqual("Smiht Hardware", top.namebox.Text)
        ' A cancelled check shows no closing message.
        Assert.AreEqual(0, Messages.Count)
    End Sub

    <Test> Public Sub TypingMarksUnknownWords()
        OpenOrder(0)
        top.editBut.PerformClick()
        top.namebox.Select()
        top.namebox.Text = "Smiht"
        Assert.AreEqual(Drawing.Color.Red, top.namebox.ForeColor)
        top.namebox.Text = "Smith"
        Assert.AreNotEqual(Drawing.Color.Red, top.namebox.ForeColor)
        top.TextBox1.Select()
        top.TextBox1.Text = "Bolt galvanised"
        ' "galvanised" is marked while it is typed, which is the same word the spell check
        ' replaces in the tests above.
        Assert.AreEqual(Drawing.Color.Red, top.TextBox1.ForeColor)
    End Sub

    ''' <summary>
    ''' Writes a one-character file under Documents/&lt;kept&gt;; the tests below use folder OrdA1
    ''' with the order's buttons and Supp2 with AccDocBut.
    ''' </summary>
    Private Sub Keep(ByVal kept As String, ByVal name As String)
        Directory.CreateDirectory(Path.Combine(Folder, "Documents", kept))
        File.WriteAllText(Path.Combine(Folder, "Documents", kept, name), "x")
    End Sub

    <Test> Public Sub DocumentButtonsTurnBlueWhileDocumentsAreKept()
        OpenOrder(0)
        ' No document has been kept yet, so the button does not start out blue.
        Assert.AreNotEqual(Drawing.Color.DeepSkyBlue, top.invDocVBut.BackColor)
        Keep("OrdA1", "quote.txt")
        Dim listed As String = ""
        OnDialog(Of docmanform)(Sub(f)
                                    listed = f.DocList.Text
                                    f.OpenBut.PerformClick()
                                    f.ExitBut.PerformClick()
                                End Sub)
        top.invDocVBut.PerformClick()
        Assert.AreEqual("quote.txt", listed)
        ' The document manager's Open passes the kept file on to be opened; the full path shows
        ' which folder it came from.
        Assert.AreEqual(Path.Combine(Folder, "Documents", "OrdA1", "quote.txt"), Path.GetFullPath(Opened(1).Single()))
        Assert.AreEqual(Drawing.Color.DeepSkyBlue, top.invDocVBut.BackColor)
        ' The order header's doctag0 is set to "1" once a document is kept.
        loadone("AOrdTop.iv4", 0, 1, 20, IvTopLn)
        Assert.AreEqual("1", IvTopRec0.doctag0)
        top.editBut.PerformClick()
        Assert.AreEqual(Drawing.Color.DeepSkyBlue, top.InvDocBut.BackColor)
        Keep("Supp2", "prices.pdf")
        OnDialog(Of docmanform)(Sub(f) f.ExitBut.PerformClick())
        top.AccDocBut.PerformClick()
        Assert.AreEqual(Drawing.Color.DeepSkyBlue, top.AccDocBut.BackColor)
        loadone("SNamedata.bw1", 0, 2, 10, custln)
        Assert.AreEqual("1", custrec0.doc0)
        ' After the only kept file is deleted, the next visit to the document manager clears the
        ' blue.
        File.Delete(Path.Combine(Folder, "Documents", "OrdA1", "quote.txt"))
        OnDialog(Of docmanform)(Sub(f) f.ExitBut.PerformClick())
        top.InvDocBut.PerformClick()
        Assert.AreNotEqual(Drawing.Color.DeepSkyBlue, top.InvDocBut.BackColor)
        ' Confirms that every answer queued in this test was used.
        Assert.IsTrue(AllAnswered())
    End Sub

    ''' <summary>What the modem hears next: one dial command up to its carriage return.</summary>
    Private Function Heard(ByVal line As FileStream) As String
        Dim got As String = ""
        Dim buf(99) As Byte
        ' Reads until a carriage return ends one dial command; a command may arrive split across
        ' several reads.
        Do Until got.EndsWith(vbCr)
            Dim r As IAsyncResult = line.BeginRead(buf, 0, 100, Nothing, Nothing)
            ' Waits at most three seconds for each read; on a timeout it returns the partial text,
            ' so the assert fails instead of hanging.
            If Not r.AsyncWaitHandle.WaitOne(3000) Then Return got
            got &= Text.Encoding.ASCII.GetString(buf, 0, line.EndRead(r))
        Loop
        Return got
    End Function

    <Test> Public Sub DoubleClickOnAPhoneNumberDialsIt()
        Dim peer As String = Path.Combine(Folder, "peer")
        ' socat links two pseudo-terminals, so whatever the program writes to Folder/modem can be
        ' read from Folder/peer.
        Dim pty As New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & Path.Combine(Folder, "modem") & " pty,raw,echo=0,link=" & peer) With {.UseShellExecute = False}
        Using socat As Process = Process.Start(pty)
            Try
                ' Waits up to 50 × 100 ms, 5 seconds in all, for socat to create the peer link.
                For n As Integer = 1 To 50
                    If File.Exists(peer) Then Exit For
                    Threading.Thread.Sleep(100)
                Next
                ' Writes the modem port name into record 1 of pinSetup.fil and closes the file
                ' before StartProgram runs.
                Dim pin As PinSetupRec = pinSetup0
                pin.PhComPort0 = "modem"
                FileOpen(1, "pinSetup.fil", OpenMode.Random, OpenAccess.Write, OpenShare.Shared, RecLen(GetType(PinSetupRec)))
                FilePut(1, CType(pin, ValueType), 1)
                FileClose(1)
                StartProgram()
                loadOrder("A", 1)
                IvTopRec0.ph0 = "02 4929 1100" : IvTopRec0.MOB0 = "0412 555 201"
                saveOrder("A", 1)
                Using line As FileStream = File.Open(peer, FileMode.Open, FileAccess.Read)
                    OpenOrder(0)
                    Raise(top.PhBox, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
                    ' The dial command is "ATDT" followed by the number as stored, spaces
                    ' included, and ends with a carriage return.
                    Assert.AreEqual("ATDT02 4929 1100" & vbCr, Heard(line))
                    Raise(top.MobBox, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
                    Assert.AreEqual("ATDT0412 555 201" & vbCr, Heard(line))
                    top.FormExitBut.PerformClick()
                    ' Clicks a row of the list and pumps messages for 300 ms before
                    ' double-clicking the list's phone boxes.
                    Raise(list.Listall, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                    Pump(300)
                    Raise(list.Mobbox, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
                    Assert.AreEqual("ATDT0412 555 201" & vbCr, Heard(line))
                    Raise(list.PHBox, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
                    Assert.AreEqual("ATDT02 4929 1100" & vbCr, Heard(line))
                End Using
            Finally
                ' The Finally block kills socat even when an assertion fails.
                socat.Kill()
            End Try
        End Using
    End Sub

    ''' <summary>F1 and the help buttons open the shipped pages through the desktop's opener.</summary>
    <Test> Public Sub HelpOpensThePagesOfEachScreen()
        OpenOrder(0)
        top.helpBut.PerformClick()
        Raise(top, "OnKeyDown", New KeyEventArgs(Keys.F1))
        top.FormExitBut.PerformClick()
        list.helpBut.PerformClick()
        Raise(list, "OnKeyDown", New KeyEventArgs(Keys.F1))
        Dim prices As PricesDialog = Screen(Of PricesDialog)()
        prices.Show()
        prices.helpBut.PerformClick()
        Raise(prices, "OnKeyDown", New KeyEventArgs(Keys.F1))
        ' Each of the three screens opens help twice, once from its button and once from F1, which
        ' makes six pages.
        Dim pages As String() = Opened(6)
        Assert.IsTrue(pages.All(Function(p) File.Exists(p)))
        ' Sorting the file names makes the comparison independent of the order in which the pages
        ' were opened.
        Assert.AreEqual({"orfill.htm", "orfill.htm", "orlist.htm", "orlist.htm", "ortop.htm", "ortop.htm"}, pages.Select(Function(p) Path.GetFileName(p)).OrderBy(Function(p) p).ToArray())
    End Sub

End Class
