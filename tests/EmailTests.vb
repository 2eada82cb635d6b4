Imports System.Net
Imports System.Net.Sockets

''' <summary>Orders and letters e-mailed through the mail-server and Outlook stand-ins.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class EmailTests

    ''' <summary>
    ''' Mail-server process started once for the whole fixture, before any test, and killed in
    ''' StopServer; every test sends to it through the port chosen below.
    ''' </summary>
    Private server As Process
    Private port As Integer
    ''' <summary>
    ''' Folder where the server stores received messages. The eight hex digits taken from a new GUID
    ''' give each run its own folder under the temp path, so leftovers from an earlier run are never
    ''' counted.
    ''' </summary>
    Private inbox As String = Path.Combine(Path.GetTempPath(), "ordmail-" & Guid.NewGuid().ToString("N").Substring(0, 8))

    <OneTimeSetUp> Public Sub StartServer()
        ' The port is picked once per fixture and reused by every test through Fresh.
        port = FreePort()
        Dim exe As String = Path.Combine(RepoRoot(), "stubs", "MailServer", "bin", "Debug", "net48", "MailServer.exe")
        ' The executable and inbox paths are wrapped in quote characters so that spaces in the
        ' temp or repository path do not split the arguments. Standard output is redirected so the
        ' next line can wait on it.
        server = Process.Start(New ProcessStartInfo("mono", Chr(34) & exe & Chr(34) & " " & port & " " & Chr(34) & inbox & Chr(34)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Blocks until the server writes its first line of output, so no test sends mail before
        ' the server has printed anything.
        server.StandardOutput.ReadLine()
    End Sub

    <OneTimeTearDown> Public Sub StopServer()
        ' The server is killed before its inbox folder is deleted, because it writes into that
        ' folder.
        server.Kill()
        server.Dispose()
        Directory.Delete(inbox, True)
    End Sub

    Private Function FreePort() As Integer
        ' Port 0 asks the system for any free loopback port. Stopping the listener frees the port
        ' again. A port found this way with no server started on it refuses connections, which
        ' FailingSendShowsErrorAndDialogAgain relies on.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function

    <SetUp> Public Sub Fresh()
        NewCompany()
        SampleCompany()
        ' Set after NewCompany and SampleCompany, so the company setup points SMTP at the local
        ' server. The host:port form is the one the error message in the failing test repeats.
        pinSetup0.EmailSMTP0 = "127.0.0.1:" & port
        ' Only this test's messages are counted, because every earlier stored message is removed
        ' before the test starts.
        For Each f As String In Directory.GetFiles(inbox)
            File.Delete(f)
        Next
    End Sub

    ''' <summary>Order A1 of 01-02-2020 to Harbour Hardware (sales@...) with two priced lines, on the order screen.</summary>
    Private Function OpenOrder(Optional ByVal printed As Boolean = False) As ordTopForm
        ' The total 22.00 matches the two lines below with 10 per cent tax: 10 × 0.50 = 5.00 +
        ' 0.50 = 5.50, and 50 × 0.30 = 15.00 + 1.50 = 16.50; 5.50 + 16.50 = 22.00. Tax 2.00 is
        ' 0.50 + 1.50.
        SaveSampleOrder("A", 1, "N", "Harbour Hardware Supplies", 22)
        ' A fixed past date lets the tests tell whether sending redates the order (unprinted,
        ' emailed) or keeps the date (printed, or cancelled).
        IvTopRec0.IDay0 = "01" : IvTopRec0.IMonth0 = "02" : IvTopRec0.IYear0 = "2020"
        If printed Then IvTopRec0.printStat0 = "1"
        ' PageLen0 is set to 2, which matches the two lines filled below.
        IvTopRec0.invtaxtot0 = "2.00" : IvTopRec0.PageLen0 = "2"
        Line(1, "BOLT-M10", "10", "0.50")
        Line(2, "NUT-M10", "50", "0.30")
        ' The order is saved and then loaded again, so the screen shows what was stored in the
        ' file rather than the values still held in memory.
        saveOrder("A", 1)
        Pre = "A" : InvNumber = 1
        loadOrder(Pre, InvNumber)
        ' Pump lets the shown form finish loading before a test clicks its buttons.
        Dim f As ordTopForm = Screen(Of ordTopForm)()
        f.Show()
        Pump()
        Return f
    End Function

    Private Sub Line(ByVal n As Integer, ByVal num As String, ByVal qty As String, ByVal cost As String)
        ' Every line is taxed at "10", which gives the 1.1 factor behind the totals checked in the
        ' tests.
        ivlist0(n).partnum0 = num : ivlist0(n).partname0 = " part" : ivlist0(n).Qty0 = qty
        ivlist0(n).cost0 = cost : ivlist0(n).tax0 = "10"
    End Sub

    Private Function Record() As IvTopRec
        ' Reloads order A1 from the file into the shared IvTopRec0 and returns that shared record.
        ' Any values held in IvTopRec0 are replaced.
        loadOrder("A", 1)
        Return IvTopRec0
    End Function

    ''' <summary>The stored messages, quoted-printable undone.</summary>
    Private Function Mails() As String()
        Pump(300)
        ' Soft line breaks ("=" at a line end) are joined first, so an escape split across two
        ' lines becomes whole. Each "=XX" hex pair is then turned back into its character. Only
        ' *.eml files are read.
        Return Directory.GetFiles(inbox, "*.eml").Select(Function(f) System.Text.RegularExpressions.Regex.Replace(File.ReadAllText(f).Replace("=" & vbCrLf, ""), "=([0-9A-F]{2})", Function(m) Chr(Convert.ToInt32(m.Groups(1).Value, 16)))).ToArray()
    End Function

    Private Function Send(ByVal button As Button, ByVal kind As String) As String
        ' The handlers are queued before the click that opens the dialogs. The first handler picks
        ' PDF or HTML in the format dialog, and the second one presses Send in the mail dialog.
        OnDialog(Of utilform)(Sub(u) If kind = "pdf" Then u.pdfMailBut.PerformClick() Else u.htmlBut.PerformClick())
        OnDialog(Of EmailForm)(Sub(m) m.SendBut.PerformClick())
        button.PerformClick()
        Dim got() As String = Mails()
        ' Exactly one stored message is required, so a double send or no send fails here.
        Assert.AreEqual(1, got.Length)
        Return got(0)
    End Function

    ''' <summary>Letterhead picture inside, order, lines, totals, notes; marked and dated today.</summary>
    <Test> Public Sub EmailOrderAsHtml()
        ' A 40×20 JPEG named lheadpic.jpg is written into the working folder. The HTML mail is
        ' expected to embed it as cid:pic1 with type image/jpeg.
        Using pic As New System.Drawing.Bitmap(40, 20)
            pic.Save("lheadpic.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Dim f As ordTopForm = OpenOrder()
        Dim b As String = Send(f.EmailBut, "html")
        ' "$0.50" is the BOLT-M10 unit price, "5.50" its taxed line total (10 × 0.50 × 1.1), and
        ' "22.00" the order total. The dd-mm-yyyy date checked is today's date, not 01-02-2020,
        ' because an unprinted order is redated when mailed.
        For Each s As String In {"Subject: Order From Bayside Building Supplies", "To: sales@harbourhw.example.com", "<img src=""cid:pic1""", "image/jpeg",
                                 "A1", dateday0 & "-" & datemonth0 & "-" & dateyear0, "Harbour Hardware Supplies", "BOLT-M10", "$0.50", "5.50", "22.00", "Please quote our order number"}
            StringAssert.Contains(s, b)
        Next
        Dim r As IvTopRec = Record()
        Assert.AreEqual("1", r.sentEmail0)
        ' Stored year, month and day are joined and compared with today's date in the same
        ' year-month-day order.
        Assert.AreEqual(dateyear0 & datemonth0 & dateday0, r.IYear0 & r.IMonth0 & r.IDay0)
        f.Hide()
    End Sub

    ''' <summary>Answered No to prices: lines without prices; a printed order keeps its date.</summary>
    <Test> Public Sub EmailOrderWithoutPrices()
        ' With OAskAmounts0 set to "1", a Yes/No question about amounts is asked. The answer
        ' queued below, after the format choice and before the mail dialog, is used for it.
        CompSetup0.OAskAmounts0 = "1"
        Dim f As ordTopForm = OpenOrder(True)
        OnDialog(Of utilform)(Sub(u) u.htmlBut.PerformClick())
        Answer("No")
        OnDialog(Of EmailForm)(Sub(m) m.SendBut.PerformClick())
        f.EmailBut.PerformClick()
        Dim b As String = Mails()(0)
        StringAssert.Contains("BOLT-M10", b)
        ' The printed order keeps its 01-02-2020 date, unlike the unprinted order in
        ' EmailOrderAsHtml.
        StringAssert.Contains("01-02-2020", b)
        ' Neither the unit price nor the total appears once No is given.
        StringAssert.DoesNotContain("0.50", b)
        StringAssert.DoesNotContain("22.00", b)
        Assert.AreEqual("2020", Record().IYear0)
        f.Hide()
    End Sub

    <Test> Public Sub CancelSendsNothingAndLeavesOrderUnmarked()
        Dim f As ordTopForm = OpenOrder()
        OnDialog(Of utilform)(Sub(u) u.htmlBut.PerformClick())
        OnDialog(Of EmailForm)(Sub(m) m.CancelBut.PerformClick())
        f.EmailBut.PerformClick()
        ' A cancelled mail dialog stores no message, leaves the Emailed box unticked, keeps
        ' sentEmail0 at "0" and keeps the year 2020 (no redating).
        Assert.AreEqual(0, Mails().Length)
        Assert.IsFalse(f.YesEmailedCk.Checked)
        Dim r As IvTopRec = Record()
        Assert.AreEqual("0", r.sentEmail0)
        Assert.AreEqual("2020", r.IYear0)
        f.Hide()
    End Sub

    <Test> Public Sub EmailOrderAsPdf()
        Dim f As ordTopForm = OpenOrder()
        Dim b As String = Send(f.EmailBut, "pdf")
        ' The PDF is expected under Folder\documents\computer1, named from book letter and number
        ' (A, 1).
        Assert.IsTrue(File.Exists(Path.Combine(Folder, "documents", "computer1", "OrderA1.PDF")))
        StringAssert.Contains("NOTE: Your ORDER is Attached as a PDF File", b)
        StringAssert.Contains("filename=OrderA1.PDF", b)
        Assert.AreEqual("1", Record().sentEmail0)
        ' A layout number that no page routine draws still ends its document, which is sent.
        CompSetup0.ordLayout0 = "5"
        OnDialog(Of utilform)(Sub(u) u.pdfMailBut.PerformClick())
        OnDialog(Of EmailForm)(Sub(m) m.SendBut.PerformClick())
        f.EmailBut.PerformClick()
        Assert.AreEqual(2, Mails().Length)
        f.Hide()
    End Sub

    ''' <summary>Save and email: the edited name is saved, then mailed.</summary>
    <Test> Public Sub SaveAndEmail()
        Dim f As ordTopForm = OpenOrder()
        ' Edit mode has to be entered before the name box can be changed.
        f.editBut.PerformClick()
        f.namebox.Text = "Harbour Hardware Newcastle"
        ' The mailed text already holds the new name, so the save happens before the mail is
        ' built.
        StringAssert.Contains("Harbour Hardware Newcastle", Send(f.emailsaveBut, "html"))
        Dim r As IvTopRec = Record()
        ' Trim removes any padding from the stored name field.
        Assert.AreEqual("Harbour Hardware Newcastle", Trim(r.name0))
        Assert.AreEqual("1", r.sentEmail0)
        f.Hide()
    End Sub

    <Test> Public Sub SeveralAddressesCopyTheRest()
        Dim f As ordTopForm = OpenOrder()
        OnDialog(Of utilform)(Sub(u) u.htmlBut.PerformClick())
        OnDialog(Of EmailForm)(Sub(m)
                                   ' The first address becomes To and the remaining ones become a
                                   ' single Cc line, joined with ", ". The vbCrLf in each check
                                   ' proves nothing else shares the header line.
                                   m.ToTxt.Text = "tom@harbourhw.example.com, mary@x.example.com, al@y.example.com"
                                   m.SendBut.PerformClick()
                               End Sub)
        f.EmailBut.PerformClick()
        Dim b As String = Mails()(0)
        StringAssert.Contains("To: tom@harbourhw.example.com" & vbCrLf, b)
        StringAssert.Contains("Cc: mary@x.example.com, al@y.example.com" & vbCrLf, b)
        f.Hide()
    End Sub

    ''' <summary>Server down: the error names the server, the dialog comes again (here cancelled).</summary>
    <Test> Public Sub FailingSendShowsErrorAndDialogAgain()
        ' A port freshly found free has no listener, so the connection fails.
        pinSetup0.EmailSMTP0 = "127.0.0.1:" & FreePort()
        Dim f As ordTopForm = OpenOrder()
        OnDialog(Of utilform)(Sub(u) u.htmlBut.PerformClick())
        OnDialog(Of EmailForm)(Sub(m) m.SendBut.PerformClick())
        Answer("OK")
        ' After the error is answered OK, the mail dialog opens again. The second EmailForm
        ' handler cancels it, which ends the loop.
        OnDialog(Of EmailForm)(Sub(m) m.CancelBut.PerformClick())
        f.EmailBut.PerformClick()
        ' Every queued answer and dialog must have been used, proving the dialog did come a second
        ' time.
        Assert.IsTrue(AllAnswered())
        ' The error names the server address but not the port, which is random.
        StringAssert.Contains("ERROR in sending mail please check the mail server 127.0.0.1:", Messages(0))
        Assert.AreEqual("0", Record().sentEmail0)
        f.Hide()
    End Sub

    ''' <summary>CEmailBut: a typed letter under the letterhead.</summary>
    <Test> Public Sub EmailSupplierLetter()
        Dim f As ordTopForm = OpenOrder()
        ' The mail dialog is used without a format dialog first: the letter button asks for no PDF
        ' or HTML choice.
        OnDialog(Of EmailForm)(Sub(m)
                                   m.MessageTxt.Text = "Please call me."
                                   m.SendBut.PerformClick()
                               End Sub)
        f.editBut.PerformClick()
        ' CEmailBut is pressed in edit mode. SaveBut afterwards ends editing.
        f.CEmailBut.PerformClick()
        f.SaveBut.PerformClick()
        Dim b As String = Mails()(0)
        ' "Mail From" in the subject, unlike "Order From" for an order. The letterhead address and
        ' the typed text both appear in the body.
        For Each s As String In {"Subject: Mail From Bayside Building Supplies", "To: sales@harbourhw.example.com", "45 Marine Parade", "Please call me."}
            StringAssert.Contains(s, b)
        Next
        f.Hide()
    End Sub

    ''' <summary>With Outlook on: the PDF order and the letter go through Outlook without the dialog.</summary>
    <Test> Public Sub OutlookSendsOrderAndLetter()
        ' With useOutlook0 set to "1", no EmailForm handler is queued, because the mail dialog is
        ' not shown.
        pinSetup0.useOutlook0 = "1"
        Dim f As ordTopForm = OpenOrder()
        OnDialog(Of utilform)(Sub(u) u.pdfMailBut.PerformClick())
        f.EmailBut.PerformClick()
        f.editBut.PerformClick()
        f.CEmailBut.PerformClick()
        f.SaveBut.PerformClick()
        ' Sorting by file name puts the order mail before the letter, which the index checks below
        ' depend on.
        Dim sent() As String = Directory.GetFiles(Path.Combine(Folder, "OutlookSent")).OrderBy(Function(n) n).Select(Function(n) File.ReadAllText(n)).ToArray()
        Assert.AreEqual(2, sent.Length)
        StringAssert.StartsWith("To: sales@harbourhw.example.com", sent(0))
        StringAssert.Contains("Subject: Order From Bayside Building Supplies", sent(0))
        StringAssert.Contains("Attachment: OrderA1.PDF", sent(0))
        StringAssert.Contains("Subject: Mail From Bayside Building Supplies", sent(1))
        StringAssert.Contains("45 Marine Parade", sent(1))
        ' Nothing reaches the SMTP inbox when Outlook is on.
        Assert.AreEqual(0, Mails().Length)
        Assert.AreEqual("1", Record().sentEmail0)
        f.Hide()
    End Sub

End Class
