Imports System.Text.RegularExpressions

''' <summary>Printing (to the CUPS PDF queue, read back from ~/PDF), preview and export.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class PrintTests

    Private top As ordTopForm
    Private list As listForm
    Private ReadOnly Out As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
    Private seen() As String
    Private lock As FileStream

    ''' <summary>Takes the printer from other runs of these tests for a while (a minute at most).</summary>
    <SetUp> Public Sub Fresh()
        NewCompany()
        SampleCompany()
        top = Screen(Of ordTopForm)()
        list = Screen(Of listForm)()
        Directory.CreateDirectory(Out)
        lock = New FileStream(Path.Combine(Path.GetTempPath(), "printtests.lock"), FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite)
        For t As Integer = 1 To 300
            Try
                lock.Lock(0, 1)
                Exit For
            Catch ex As IOException
                Threading.Thread.Sleep(200)
            End Try
        Next
        seen = Directory.GetFiles(Out)
    End Sub

    <TearDown> Public Sub Done()
        HideScreens()
        lock.Dispose()
    End Sub

    ''' <summary>Saves order A(num) of supplier 2 with n lines of 20 bolts at $0.45 + 10%.</summary>
    Private Sub Ord(ByVal num As Integer, ByVal stat As String, ByVal lines As Integer)
        SaveSampleOrder("A", num, stat, "Harbour Hardware Supplies", lines * 9.9, 0, lines * 0.9)
        loadone("Parts.Pbf", 0, 1, 1, 416)
        For n As Integer = 1 To lines
            ivlist0(n).partnum0 = partrec0.partnum0 : ivlist0(n).partname0 = partrec0.partname0
            ivlist0(n).Qty0 = "20" : ivlist0(n).cost0 = "0.45" : ivlist0(n).tax0 = "10"
            ivlist0(n).FileName0 = "Parts" : ivlist0(n).recordNum0 = "1" : ivlist0(n).bin0 = "A1"
        Next
        IvTopRec0.PageLen0 = lines.ToString
        saveOrder("A", num)
    End Sub

    ''' <summary>Saves A1 (unless stat is "") and opens it on the order screen from the list.</summary>
    Private Sub OpenOrder(ByVal stat As String, Optional ByVal lines As Integer = 2)
        If stat <> "" Then Ord(1, stat, lines)
        Driver.OpenOrder(0)
    End Sub

    Private Sub Choose(ByVal b As Func(Of utilform, Button))
        OnDialog(Of utilform)(Sub(f) b(f).PerformClick())
    End Sub

    ''' <summary>Mono's print dialog (an internal form): sets copies and presses OK, or Cancel when 0.</summary>
    Private Sub OnPrintDialog(ByVal copies As Integer)
        Dim tm As New Timer With {.Interval = 50, .Enabled = True}
        AddHandler tm.Tick, Sub()
                                Dim d As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "DialogForm" AndAlso f.Visible)
                                If d Is Nothing Then Exit Sub
                                tm.Dispose()
                                If copies > 0 Then All(d).OfType(Of NumericUpDown)().First().Value = copies
                                All(d).OfType(Of Button)().First(Function(b) b.Text = If(copies > 0, "OK", "Cancel")).PerformClick()
                            End Sub
    End Sub

    Private Function All(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(k) {k}.Concat(All(k)))
    End Function

    Private Function Run(ByVal exe As String, ByVal args As String) As String
        Using p As Process = Process.Start(New ProcessStartInfo(exe, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Return p.StandardOutput.ReadToEnd()
        End Using
    End Function

    ''' <summary>Waits for the queue to empty; the PDFs printed since the last call, oldest first.</summary>
    Private Function Printed() As List(Of String)
        For t As Integer = 1 To 150
            If Run("lpstat", "-o PDF").Trim() = "" Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Dim made As List(Of String) = Directory.GetFiles(Out, "*.pdf").Except(seen).OrderBy(Function(f) File.GetLastWriteTime(f)).ToList()
        seen = Directory.GetFiles(Out)
        Return made
    End Function

    Private Function Pdf(ByVal file As String) As String
        Return Run("pdftotext", "-layout """ & file & """ -")
    End Function

    Private Function Pages(ByVal text As String) As String()
        Return text.TrimEnd(ControlChars.FormFeed).Split(ControlChars.FormFeed)
    End Function

    ''' <summary>Left and top of a word on page 1, in hundredths of an inch.</summary>
    Private Function Place(ByVal file As String, ByVal word As String) As Double()
        Dim m As Match = Regex.Match(Run("pdftotext", "-bbox -f 1 -l 1 """ & file & """ -"), "xMin=""([\d.]+)"" yMin=""([\d.]+)""[^>]*>" & word & "<")
        Return {Val(m.Groups(1).Value) / 0.72, Val(m.Groups(2).Value) / 0.72}
    End Function

    ''' <summary>Each layout with letterhead and boxes: 40 lines run onto page 2, one or two copies as OxTwo0 says.</summary>
    <Test> Public Sub OrderPrintsInEachLayoutOntoTwoPages()
        OpenOrder("N", 40)
        CompSetup0.OprintLhead0 = "1" : CompSetup0.OprintBox0 = "1"
        Dim nextAt() As Integer = {880, 860, 790, 1090}
        For layout As Integer = 0 To 3
            CompSetup0.ordLayout0 = layout.ToString
            CompSetup0.OxTwo0 = If(layout Mod 2 = 1, "1", "0")
            Choose(Function(f) f.printBut)
            top.PrnBut.PerformClick()
            Dim made As List(Of String) = Printed()
            Assert.AreEqual(1 + layout Mod 2, made.Count, "copies of layout " & layout)
            Dim pg() As String = Pages(Pdf(made(0)))
            Assert.AreEqual({2, 2, 3, 2}(layout), pg.Length, "pages of layout " & layout)
            StringAssert.Contains("Bayside Building Supplies", pg(0))
            StringAssert.Contains("TOTAL ON NEXT PAGE", pg(0))
            Assert.AreEqual(nextAt(layout), Place(made(0), "NEXT")(1), 12, "layout " & layout)
            If layout <> 1 Then StringAssert.Contains("GarroNex", pg(0))
            StringAssert.Contains("$396.00", pg.Last())
        Next
        ' A layout number that no page routine draws ends its print job after one page.
        CompSetup0.ordLayout0 = "5" : CompSetup0.OxTwo0 = "0"
        Choose(Function(f) f.printBut)
        top.PrnBut.PerformClick()
        Assert.AreEqual(1, Pages(Pdf(Printed()(0))).Length)
    End Sub

    ''' <summary>The setup's alignment moves the whole printed page right and down, 3.935 hundredths of an inch a step.</summary>
    <Test> Public Sub AlignmentSettingMovesThePage()
        OpenOrder("N")
        Dim at As New List(Of Double())
        For Each shift As String() In {New String() {"0", "0"}, New String() {"20", "10"}}
            CompSetup0.LEFTaline0 = shift(0) : CompSetup0.TOPaline0 = shift(1)
            Choose(Function(f) f.printBut)
            top.PrnBut.PerformClick()
            at.Add(Place(Printed().Single(), "Harbour"))
        Next
        Assert.AreEqual(20 * 3.935, at(1)(0) - at(0)(0), 1)
        Assert.AreEqual(10 * 3.935, at(1)(1) - at(0)(1), 1)
    End Sub

    ''' <summary>Save &amp; Print saves the edit, prints it, marks the order printed and dates it today; a reprint keeps the date.</summary>
    <Test> Public Sub SaveAndPrintMarksOrderPrintedAndDatedToday()
        Ord(1, "N", 2)
        IvTopRec0.IYear0 = CStr(Val(dateyear0) - 1)
        saveOrder("A", 1)
        OpenOrder("")
        top.editBut.PerformClick()
        top.namebox.Text = "Harbour Hardware Pty"
        Choose(Function(f) f.printBut)
        top.prnSavBut.PerformClick()
        StringAssert.Contains("Harbour Hardware Pty", Pdf(Printed().Single()))
        loadone("AOrdTop.iv4", 0, 1, 20, IvTopLn)
        Assert.AreEqual("1", IvTopRec0.printStat0)
        Assert.AreEqual(dateyear0 & datemonth0 & dateday0, IvTopRec0.IYear0 & IvTopRec0.IMonth0 & IvTopRec0.IDay0)
        IvTopRec0.IYear0 = CStr(Val(dateyear0) - 1)
        saveOrder("A", 1)
        Choose(Function(f) f.printBut)
        top.PrnBut.PerformClick()
        StringAssert.Contains("-" & (Val(dateyear0) - 1), Pdf(Printed().Single()))
    End Sub

    ''' <summary>With OAskAmounts0 set, No leaves prices out; a P&amp;A always asks.</summary>
    <Test> Public Sub PricesAskedWhenSetOrPandA()
        OpenOrder("N")
        CompSetup0.OAskAmounts0 = "1"
        Choose(Function(f) f.printBut)
        Answer("No")
        top.PrnBut.PerformClick()
        Dim s As String = Pdf(Printed().Single())
        StringAssert.StartsWith("Do you wish to show item Prices", Messages(0))
        StringAssert.DoesNotContain("$0.45", s)
        StringAssert.DoesNotContain("Total With", s)
        StringAssert.DoesNotContain("Bayside", s)
        CompSetup0.OAskAmounts0 = "0"
        Ord(1, "Q", 2)
        Choose(Function(f) f.printBut)
        Answer("Yes")
        top.PrnBut.PerformClick()
        s = Pdf(Printed().Single())
        Assert.AreEqual(2, Messages.Count)
        StringAssert.Contains("Price & Availability Only", s)
        StringAssert.Contains("$0.45", s)
    End Sub

    ''' <summary>A bin slip lists part numbers and bins, no prices, and leaves the order unprinted.</summary>
    <Test> Public Sub BinSlipPrintsPartsAndBins()
        OpenOrder("N")
        Choose(Function(f) f.binBut)
        top.PrnBut.PerformClick()
        Dim s As String = Pdf(Printed().Single())
        StringAssert.Contains("Stock Bin Slip", s)
        StringAssert.Contains("Bin Loc.", s)
        Assert.AreEqual(2, Regex.Matches(s, "BOLT-M10 +A1").Count)
        StringAssert.DoesNotContain("$", s)
        loadone("AOrdTop.iv4", 0, 1, 20, IvTopLn)
        Assert.AreEqual("0", IvTopRec0.printStat0)
    End Sub

    ''' <summary>Previews through b and the print panel's button; returns P of each page drawn.</summary>
    Private Function Preview(ByVal b As Button, ByVal which As Func(Of utilform, Button)) As String
        Dim drawn As String = ""
        Dim note As Drawing.Printing.PrintPageEventHandler = Sub(s, e) drawn = drawn & P
        AddHandler list.PrintDocument1.PrintPage, note
        Choose(which)
        OnDialog(Of viewform)(Sub(f)
                                  Dim t As New Timer With {.Interval = 700, .Enabled = True}
                                  AddHandler t.Tick, Sub()
                                                         t.Dispose()
                                                         f.Close()
                                                     End Sub
                              End Sub)
        b.PerformClick()
        RemoveHandler list.PrintDocument1.PrintPage, note
        Return drawn
    End Function

    ''' <summary>After a printer setup, preview draws the order's two pages, then the bin slip's, printing nothing.</summary>
    <Test> Public Sub PreviewShowsOrderAndBinSlip()
        OpenOrder("N", 40)
        Choose(Function(f) f.setupBut)
        OnPrintDialog(1)
        Assert.AreEqual("00", Preview(top.PrnBut, Function(f) f.viewbut))
        Assert.AreEqual("11", Preview(top.PrnBut, Function(f) f.binViewBut))
        Choose(Function(f) f.printBut)
        top.PrnBut.PerformClick()
        Assert.AreEqual(1, Printed().Count)
    End Sub

    ''' <summary>Printer setup's copies are printed; after a cancelled setup Print prints nothing.</summary>
    <Test> Public Sub PrinterSetupCopiesUsedAndCancelPrintsNothing()
        OpenOrder("N")
        Choose(Function(f) f.setupBut)
        OnPrintDialog(3)
        Choose(Function(f) f.printBut)
        top.PrnBut.PerformClick()
        Assert.AreEqual(3, Printed().Count)
        Choose(Function(f) f.setupBut)
        OnPrintDialog(0)
        Choose(Function(f) f.printBut)
        top.PrnBut.PerformClick()
        Assert.AreEqual(0, Printed().Count)
        Assert.IsTrue(AllAnswered())
    End Sub

    ''' <summary>40 orders: the full list takes two pages, condensed one; highlighted rows print with their totals.</summary>
    <Test> Public Sub OrderListPrintsFullCondensedAndSelected()
        For n As Integer = 1 To 40
            SaveSampleOrder("A", n, "N", "Supplier " & n, n)
        Next
        ListAll()
        list.Listall.SelectedIndices.Clear()
        Choose(Function(f) f.printBut)
        list.printBut.PerformClick()
        Dim pg() As String = Pages(Pdf(Printed().Single()))
        Assert.AreEqual(2, pg.Length)
        StringAssert.Contains("MORE ON NEXT PAGE", pg(0))
        StringAssert.Contains("Contact", pg(0))
        StringAssert.IsMatch("Total = +" & Regex.Escape("$820.00"), pg(1))
        Choose(Function(f) f.condPrintbut)
        list.printBut.PerformClick()
        pg = Pages(Pdf(Printed().Single()))
        Assert.AreEqual(1, pg.Length)
        StringAssert.DoesNotContain("Contact", pg(0))
        StringAssert.Contains("Supplier 40", pg(0))
        list.Listall.Items(1).Selected = True
        list.Listall.Items(4).Selected = True
        Answer("Yes")
        Choose(Function(f) f.condPrintbut)
        list.printBut.PerformClick()
        Dim s As String = Pdf(Printed().Single())
        StringAssert.Contains("Selected", s)
        StringAssert.Contains("Supplier 5", s)
        StringAssert.DoesNotContain("Supplier 3", s)
        StringAssert.IsMatch("Total = +" & Regex.Escape("$7.00"), s)
    End Sub

    ''' <summary>The main window's totals of A1..A9 print and preview.</summary>
    <Test> Public Sub TotalsPagePrintsAndPreviews()
        Ord(1, "N", 2)
        Ord(2, "N", 3)
        Dim main As ordForm = Screen(Of ordForm)()
        main.Show()
        main.FromNumBox.Text = "1"
        main.toNumBox.Text = "9"
        Choose(Function(f) f.printBut)
        main.prnTotBut.PerformClick()
        Dim s As String = Pdf(Printed().Single())
        StringAssert.Contains("Order Totals", s)
        StringAssert.Contains("From Order No. A1 To No. A9", s)
        StringAssert.IsMatch("FULL TOTAL = +" & Regex.Escape("$49.50"), s)
        Assert.AreEqual("0", Preview(main.prnTotBut, Function(f) f.viewbut))
        Assert.AreEqual(0, Printed().Count)
    End Sub

    ''' <summary>Exports through b in format n (0 TXT .. 4 PDF); the page holds word and "Unlicensed" (a JPEG: its size).</summary>
    Private Sub Export(ByVal b As Button, ByVal n As Integer, ByVal clear As String, ByVal word As String, Optional ByVal condensed As String = "")
        Choose(Function(f) f.exportBut)
        If condensed <> "" Then Answer(condensed)
        OnDialog(Of utilform)(Sub(f) CType(f.formatPanel.Controls.Cast(Of Control)().First(Function(c) Val(c.Tag) = n + 1), Button).PerformClick())
        Answer(clear)
        b.PerformClick()
        Dim files() As String = Directory.GetFiles(Path.Combine(Folder, "documents", "computer1"), "*age*." & {"TXT", "HTM", "JPG", "XLS", "PDF"}(n))
        Assert.AreEqual(1, files.Length, word)
        If n = 2 Then
            Using img As Drawing.Image = Drawing.Image.FromFile(files(0))
                Assert.AreEqual(1240, img.Width)
            End Using
        Else
            Dim s As String = If(n = 4, Pdf(files(0)), File.ReadAllText(files(0)))
            StringAssert.Contains(word, s)
            StringAssert.Contains("Unlicensed", s)
        End If
    End Sub

    ''' <summary>The order, the list and the totals page in each format; Yes clears old exports, No keeps them.</summary>
    <Test> Public Sub ExportsInEachFormat()
        OpenOrder("N")
        Dim old As String = Path.Combine(Folder, "documents", "computer1", "old.tmp")
        Directory.CreateDirectory(Path.GetDirectoryName(old))
        For n As Integer = 0 To 4
            File.WriteAllText(old, "")
            Export(top.PrnBut, n, If(n Mod 2 = 0, "Yes", "No"), "Harbour Hardware Supplies")
            Assert.AreEqual(n Mod 2 = 1, File.Exists(old))
        Next
        top.FormExitBut.PerformClick()
        For n As Integer = 0 To 4
            Export(list.printBut, n, "Yes", "Pending =", "No")
        Next
        list.exitbut.PerformClick()
        Dim main As ordForm = Screen(Of ordForm)()
        main.FromNumBox.Text = "1"
        main.toNumBox.Text = "9"
        For n As Integer = 0 To 4
            Export(main.prnTotBut, n, "Yes", "FULL TOTAL")
        Next
        Assert.IsTrue(AllAnswered())
    End Sub

End Class
