''' <summary>The program starts and its main window adds up orders.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class StartTests

    ''' <summary>
    ''' Every test starts from a new company folder, so files written by one test cannot change
    ''' another's totals.
    ''' </summary>
    <SetUp> Public Sub Fresh()
        NewCompany()
    End Sub

    ''' <summary>The README start: the exe opens its main window on an empty folder, titled with the folder.</summary>
    <Test> Public Sub ExeOpensMainWindowOnEmptyFolder()
        ' The exe is the assembly that holds ordForm, run as its own process under mono. Chr(34)
        ' quotes the path so a folder with spaces still works, and MONO_IOMAP=all is set for that
        ' process only.
        Dim exe As String = GetType(ordForm).Assembly.Location
        Dim start As New ProcessStartInfo("mono", Chr(34) & exe & Chr(34)) With {.WorkingDirectory = Folder, .UseShellExecute = False}
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        Using program As Process = Process.Start(start)
            Dim found As String = ""
            ' xdotool is asked every 500 ms, up to 60 times (about 30 seconds), for a window
            ' titled Purchase Orders. The loop stops early once a window id comes back or the
            ' program has ended.
            For tries As Integer = 1 To 60
                Threading.Thread.Sleep(500)
                Dim look As New ProcessStartInfo("xdotool", "search --name ""Purchase Orders""") With {.UseShellExecute = False, .RedirectStandardOutput = True}
                Using search As Process = Process.Start(look)
                    found = search.StandardOutput.ReadToEnd().Trim()
                    search.WaitForExit()
                End Using
                If found <> "" Or program.HasExited Then Exit For
            Next
            ' HasExited is read before Kill, so killing a program that is still running cannot
            ' make the first assert fail.
            Dim exited As Boolean = program.HasExited
            If Not exited Then program.Kill()
            Assert.IsFalse(exited, "the program ended instead of showing its window")
            Assert.AreNotEqual("", found)
        End Using
    End Sub

    <Test> Public Sub MainWindowShowsBusinessAndBook()
        SaveSetup()
        StartProgram()
        Dim main As ordForm = Screen(Of ordForm)()
        main.Show()
        Pump()
        StringAssert.Contains("Acme Hardware", main.Text)
        StringAssert.Contains(Path.GetFileName(Folder), main.Text)
        Assert.AreEqual("B", main.PreToTotBox.Text)
        main.Hide()
    End Sub

    Private Sub SaveSetup()
        Dim head As HeadRec = Nothing
        BlankRec(head)
        ' Record 1 of Letterhd.fil is written blank and the business name goes in record 2, which
        ' the window title is then expected to contain.
        FileOpen(1, "Letterhd.fil", OpenMode.Random, OpenAccess.Write, OpenShare.Shared, RecLen(GetType(HeadRec)))
        FilePut(1, CType(head, ValueType), 1)
        head.textdata0 = "Acme Hardware"
        FilePut(1, CType(head, ValueType), 2)
        FileClose(1)
        BlankRec(CompSetup0)
        ' The order prefix B saved here is what the book box is expected to show.
        CompSetup0.ordprefix0 = "B"
        saveone("ordSetup1.fil", 0, 1, 7, compsetupln)
    End Sub

    ''' <summary>Orders A1..A3, one of them a P&amp;A, add up to the seven totals.</summary>
    <Test> Public Sub TotalsLeaveOutPriceAndAvailability()
        StartProgram()
        SaveSampleOrder("A", 1, "N", "Bolts", 110, 20, 10, 5)
        SaveSampleOrder("A", 2, "Q", "Quote", 500, 0, 50, 0)
        SaveSampleOrder("A", 3, "P", "Nuts", 220, 0, 20, 10)
        Dim main As ordForm = Screen(Of ordForm)()
        main.Show()
        ' The prefix is typed as lower-case a while the orders were saved under A, so the totals
        ' must match it either way. The range 1 to 9 covers all three orders.
        main.PreToTotBox.Text = "a"
        main.FromNumBox.Text = "1"
        main.toNumBox.Text = "9"
        main.TotBut.PerformClick()
        ' A2 appears in none of the expected figures: 330 is 110+220, tax 30 is 10+20, 300 is 330
        ' less 30, 15 is 5+10 and 285 is 300 less 15. Paid 240 is A1's 20 plus all of A3's 220,
        ' leaving 90 outstanding.
        Assert.AreEqual("$285.00", main.TotCostLabel.Text)
        Assert.AreEqual("$15.00", main.TotMarkExLabel.Text)
        Assert.AreEqual("$300.00", main.ExTaxTotLabel.Text)
        Assert.AreEqual("$30.00", main.TaxTotLabel.Text)
        Assert.AreEqual("$330.00", main.InvTotLabel.Text)
        Assert.AreEqual("$240.00", main.PartPaidLabel.Text)
        Assert.AreEqual("$90.00", main.OStandingLabel.Text)
        main.Hide()
    End Sub

End Class
