' Lists orders from book files, reacts to clicks and keys on that list, and opens, copies or
' gathers sales for the chosen orders. AllActBut or OneActBut first set custrecnum and toptext and
' show the setup panel. The three OK buttons then call OkListSetupBut, which turns the checkboxes
' into filters, reloads IvAray0 one book at a time and redraws the list. A list row at index i
' maps to IvAray0(i + 1), and showbut, copyIvBut, salesbut and Timer1 all rely on that. Shared
' fields such as Pre, InvNumber, invreturn and IvTopRec0 carry the chosen order to the next form,
' which is shown while this one hides. GetPdfMessage separately builds an HTML message saying a
' PDF is attached.
Imports System.IO
Partial Public Class listForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the markup with one HTMLMake instance in three parts: an image header table, a
    ''' bordered notice table, then two small spacer lines and a grey footer line. The result is
    ''' read back from ho.HTML.
    ''' </summary>
    Function GetPdfMessage() As String
        ' build message for html
        Dim ho As New HTMLProducer.HTMLMake

        ' With On Error Resume Next, any step that raises an error is skipped and the function
        ' still returns whatever markup was built up to that point.
        On Error Resume Next

        ho.StartTable(HTMLProducer.HTMLTableBorderStyle.None)
        ' Two columns with widths 100 and 0, so the header image takes the whole row.
        ho.ColumnHeaderWidths(New Integer() {100, 0})
        ho.ColumnHeaderAlignments(New HTMLProducer.HTMLColumnAlignment() {HTMLProducer.HTMLColumnAlignment.Center, HTMLProducer.HTMLColumnAlignment.Center})

        ' The header image name and size are written into the shared HEAD0(0) on every call,
        ' overwriting whatever was there.
        HEAD0(0).textdata0 = "lheadpic.jpg"
        HEAD0(0).width0 = "650"
        HEAD0(0).height0 = "165"

        ' If the header image is not found under NetPath, white.jpg at 360 by 10 is used instead;
        ' that file's existence is not checked.
        If File.Exists(NetPath & Trim(HEAD0(0).textdata0)) = True Then
            'all ok continue
        Else
            ' use this instead
            HEAD0(0).textdata0 = "white.jpg"
            HEAD0(0).width0 = "360"
            HEAD0(0).height0 = "10"

        End If
        ' With NetPath empty, the image link is built from the current directory; the existence
        ' test above then used the bare file name, which File.Exists also resolves against the
        ' current directory.
        If NetPath = "" Then
            ho.TableHeaderCaptions(New String() {ho.HTMLImageLink(CurDir() & "\" & Trim(HEAD0(0).textdata0)), ""})
        Else
            ho.TableHeaderCaptions(New String() {ho.HTMLImageLink(NetPath & Trim(HEAD0(0).textdata0)), ""})
        End If

        ho.EndTable()

        '   Set up header row for records.
        ho.StartTable(HTMLProducer.HTMLTableBorderStyle.Solid)
        ' Widths 1, 98 and 1 leave thin empty cells either side of the wide notice cell.
        ho.ColumnHeaderWidths(New Integer() {1, 98, 1})
        ho.ColumnHeaderAlignments(New HTMLProducer.HTMLColumnAlignment() {HTMLProducer.HTMLColumnAlignment.Center, HTMLProducer.HTMLColumnAlignment.Center, HTMLProducer.HTMLColumnAlignment.Center})
        Dim status As String
        status = " "
        OrderStatus(status)


        ' Only the middle caption has text, so the red notice sits in the centre cell between two
        ' empty ones.
        ho.TableHeaderCaptions(New String() {"", ho.HTMLSpecialFontString("<font color=#ff0000 > NOTE: Your " & Rub & " is Attached as a PDF File", "Arial", 3, HTMLProducer.HTMLFontStyle.Strong), ""})

        ho.EndTable()


        ' Font size is set to 1 before each WriteSpace so both spacer lines stay small above the
        ' footer.
        ho.FontSize = 1
        ho.WriteSpace()
        ho.FontSize = 1
        ho.WriteSpace()

        ho.WriteLine(ho.HTMLSpecialFontString("<font color=#c0c0c0> Copyright Example Company 0100000000", "Times New Roman", 0, HTMLProducer.HTMLFontStyle.Normal))

        Return ho.HTML
    End Function
    Private Sub Listall_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Listall.MouseDoubleClick

    End Sub

    ''' <summary>
    ''' A right-click acts like the Show button, but only while listPanel is enabled, which it is
    ''' not while the setup panel is open. Any click restarts Timer1, whose tick copies the focused
    ''' order's phone numbers into the boxes.
    ''' </summary>
    Private Sub Listall_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Listall.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If listPanel.Enabled = True Then
                ' showbut_Click never reads its sender, so a plain string is passed.
                showbut_Click(" ", e)
            End If
        End If
        Timer1.Enabled = True

    End Sub


    Private Sub helpBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles helpBut.Click
        ' open ord help
        loadhelp("orlist.htm")
    End Sub


    ''' <summary>
    ''' Escape closes the setup panel when it is visible and otherwise goes to texitbut; F1 opens
    ''' help. SuppressKeyPress keeps the key from reaching the focused control as well.
    ''' </summary>
    Private Sub listForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.Escape And newIvListPanel.Visible = True Then
            ExitListSetupBut_Click(0, e)
            e.SuppressKeyPress = True
        ElseIf e.KeyData = Keys.Escape Then
            texitbut_Click(0, e)
            e.SuppressKeyPress = True
        End If

        If e.KeyData = Keys.F1 Then
            helpBut_Click(0, e)
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub Listall_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Listall.MouseLeave
        ' rf becomes 1 once the pointer leaves the list and 0 once it enters the total panel or
        ' the top label.
        rf = 1
    End Sub

    Private Sub totalPanel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles totalPanel.MouseEnter
        rf = 0
    End Sub

    Private Sub toplabel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles toplabel.MouseEnter
        rf = 0
    End Sub

    ''' <summary>
    ''' Gathers order line items into plist0 through LOADinvlines, which moves saleslistendi
    ''' forward, then shows salesForm and hides this form.
    ''' </summary>
    Private Sub salesbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles salesbut.Click
        Listall.Select()
        saleslistendi = 0
        J = 0
        ' plist0 is reallocated up to index 100000 on each run, so lines from an earlier run are
        ' dropped. The check after each order stops loading once saleslistendi passes 99900, below
        ' that bound.
        ReDim plist0(100000)
        Dim count1 As Integer = 0
        If Listall.Items.Count = 0 Then
            MsgBox(" No Items In List! ", 16, "Error")
            Exit Sub
        End If

        CNT = 0
        If Listall.SelectedIndices.Count > 1 Then
            ' Style 32 + 4 gives a question icon with Yes and No buttons. Yes returns 6, so CNT
            ' stays 6 only for Yes; No, or a single selection, leaves 0 and takes the all-orders
            ' path.
            CNT = MsgBox("Press YES to List Sales for Selected Items Only" & Chr(13) & "Press NO to List Sales for All items.", 32 + 4, "More than one Order was selected")
            If CNT <> 6 Then CNT = 0
        End If
        Me.LoadingLabel.Visible = True


        '  Status loading list
        If CNT = 6 Then
            ' J takes each selected list index, and row J's order lives at IvAray0(J + 1). The
            ' last argument joins the year, month and day fields in that order.
            For Each J In Listall.SelectedIndices


                InvNumber = Val(IvAray0(J + 1).recordnum0)
                Pre = IvAray0(J + 1).IPre0

                LOADinvlines(Pre, saleslistendi, Val(IvAray0(J + 1).PageLen0), Val(IvAray0(J + 1).Page2recnum0), InvNumber, IvAray0(J + 1).IYear0 & IvAray0(J + 1).IMonth0 & IvAray0(J + 1).IDay0)

                ' See if too much
                If saleslistendi > 99900 Then
                    LoadingLabel.Visible = False
                    MsgBox("More then 100000 items were found!  Please reduse the number of Orders to view. ", MsgBoxStyle.Information, "List Full")
                    Exit For
                End If

                count1 += 1
                ' Status loading list
                If count1 = 100 Then
                    LoadingLabel.Text = " Loading Sales "
                    LoadingLabel.Refresh()
                    count1 = 0
                End If

            Next
        Else


            ' J runs from 0 up to IvArayEndi - 1, which visits IvAray0(1) to IvAray0(IvArayEndi),
            ' every loaded order.
            Do While J < IvArayEndi


                InvNumber = Val(IvAray0(J + 1).recordnum0)
                Pre = IvAray0(J + 1).IPre0

                LOADinvlines(Pre, saleslistendi, Val(IvAray0(J + 1).PageLen0), Val(IvAray0(J + 1).Page2recnum0), InvNumber, IvAray0(J + 1).IYear0 & IvAray0(J + 1).IMonth0 & IvAray0(J + 1).IDay0)

                ' See if too much
                If saleslistendi > 99900 Then
                    LoadingLabel.Visible = False
                    MsgBox("More then 100000 items were found!  Please reduse the number of Orders to view. ", MsgBoxStyle.Information, "List Full")
                    ' Setting J to IvArayEndi, followed by the increment below, makes this the
                    ' last pass.
                    J = IvArayEndi
                End If
                J += 1

                ' Status loading list
                count1 += 1
                If count1 = 100 Then
                    LoadingLabel.Text = " Loading Sales "
                    LoadingLabel.Refresh()
                    count1 = 0
                End If

            Loop

        End If
        LoadingLabel.Visible = False
        ' salesForm opens even after the limit message, holding the lines gathered so far.
        salesForm.Show()
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Shared enter handler: helpbox shows the Tag of whichever control raised the event, read
    ''' late-bound through Object.
    ''' </summary>
    Private Sub exitbut_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles salesbut.Enter, printBut.Enter, OneActBut.Enter, showbut.Enter, exitbut.Enter, taggedbut.Enter, nottagbut.Enter, tmaxbut.Enter, texitbut.Enter, Tminbut.Enter, helpBut.Enter, Label2.MouseEnter, findBox.Enter, ExitListSetupBut.Enter, bookBox.Enter, AllActBut.Enter, OkAllBut.Enter, Ok20But.Enter, OkTopBut.Enter, copyIvBut.Enter, newIvBut.Enter
        helpbox.Text = sender.tag
    End Sub

    Private Sub PaidLabel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PaidLabel.MouseEnter
        helpbox.Text = sender.tag
    End Sub

    Private Sub FormAllCk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormAllCk.CheckedChanged
        ' Ticking the all-forms box ticks the three type boxes; unticking it leaves them as they
        ' are.
        If FormAllCk.CheckState = 1 Then
            IvCk.CheckState = 1
            LaybuyCk.CheckState = 1
            PandACk.CheckState = 1
        End If

    End Sub


    ''' <summary>
    ''' Clicking the all-pay box always leaves all three ticked, so a click cannot clear it.
    ''' Clicking Paid or NotPaid leaves only that box ticked, so the three behave like a radio
    ''' group.
    ''' </summary>
    Private Sub PayAllCk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PayAllCk.Click
        PayAllCk.CheckState = 1
        NotPaidCk.CheckState = 1
        PaidCk.CheckState = 1
    End Sub

    ''' <summary>
    ''' This also runs when code, rather than a click, ticks PayAllCk.
    ''' </summary>
    Private Sub PayAllCk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PayAllCk.CheckedChanged
        If PayAllCk.CheckState = 1 Then
            NotPaidCk.CheckState = 1
            PaidCk.CheckState = 1
        End If
    End Sub

    Private Sub NotPaidCk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotPaidCk.Click
        PayAllCk.CheckState = 0
        NotPaidCk.CheckState = 1
        PaidCk.CheckState = 0
    End Sub

    Private Sub PaidCk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PaidCk.Click
        PayAllCk.CheckState = 0
        NotPaidCk.CheckState = 0
        PaidCk.CheckState = 1
    End Sub

    Private Sub Panel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormAllCk.CheckState = 0
        IvCk.Enabled = True
        LaybuyCk.Enabled = True
    End Sub

    Private Sub SalesCk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalesCk.CheckedChanged
        ' A checked SalesCk means every staff member, so the combo is locked and OkListSetupBut
        ' passes staff 0.
        If SalesCk.Checked = True Then
            salesCombo.Enabled = False
        Else
            salesCombo.Enabled = True
        End If
    End Sub

    Private Sub salesTrigerlabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SalesCk.CheckState = 0
        salesCombo.Enabled = True
    End Sub

    Private Sub bookTrigerLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bookTrigerLabel.Click
        BookAllCk.CheckState = 0
        bookBox.Enabled = True
    End Sub

    ''' <summary>
    ''' bot1 and bot2 go unchanged to LOADInvListFile: Top sends (0,0), 20 sends (1,0) and All sends
    ''' (1,1). The method hides the panel, builds the staff, pay and type filters, appends filter
    ''' words to toptext, zeroes the totals, loads every book named in bookBox, then updates the
    ''' labels and calls resetlistall.
    ''' </summary>
    Private Sub OkListSetupBut(ByVal bot1 As Integer, ByVal bot2 As Integer)
        '  show invlist

        Dim typeFilter As String
        Dim staff As Integer
        Dim payFilter As Integer
        LoadingLabel.Visible = True

        newIvListPanel.Visible = False
        ' Repaints at once so the panel disappears and the loading label shows before the slow
        ' load begins.
        Me.Refresh()


        Me.Cursor = Cursors.WaitCursor


        IvArayEndi = 0
        ' The count is reset and IvAray0 is reallocated up to index 50000, so each run starts from
        ' an empty list; the full-list warning below fires above 49997.
        ReDim IvAray0(50000)
        '  find contents of sales box
        If SalesCk.Checked = True Then
            staff = 0
        Else
            ' Staff numbers are the combo index plus one, so the first entry is 1 and 0 stays free
            ' for all staff.
            staff = salesCombo.SelectedIndex + 1
        End If
        If PayAllCk.Checked = True Then
            payFilter = 0
        Else
            ' payFilter: 0 = all, 1 = not paid, 2 = paid. If both boxes were ticked, paid would win
            ' because it is tested last.
            If NotPaidCk.Checked = True Then
                toptext = toptext & " Pending "
                payFilter = 1
            End If

            If PaidCk.Checked = True Then
                toptext = toptext & " Finalised "
                payFilter = 2
            End If

        End If

        If FormAllCk.Checked = True Then
            typeFilter = "0"

        Else
            ' When several type boxes are ticked, the last test wins: PandACk overrides LaybuyCk,
            ' which overrides IvCk.
            If IvCk.CheckState = 1 Then typeFilter = "1"
            If LaybuyCk.CheckState = 1 Then typeFilter = "2"
            If PandACk.CheckState = 1 Then typeFilter = "3"

        End If

        ' Search text is trimmed and upper-cased; when empty, nothing is added to the title.
        FindText = UCase(Trim(findBox.Text))

        If FindText <> "" Then
            toptext = toptext & "With " & bcasef(FindText)
        End If
        totalPanel.Enabled = True
        toppanel.Enabled = True
        Listall.Enabled = True

        ' Totals and subtotals are zeroed before any book is read, so figures from a previous list
        ' do not carry over.
        listtot = 0
        listpaid = 0
        listNPaid = 0
        sublisttot = 0
        sublistpaid = 0
        sublistNPaid = 0


        ' Each character of bookBox names one book. For example, "AB0" looks for AOrdTop.iv4,
        ' BOrdTop.iv4 and 0OrdTop.iv4 under NetPath, and any missing file is skipped.
        Dim mybook As String = UCase(Trim(bookBox.Text))
        Dim wLen As Integer = Len(mybook)
        For AK As Integer = 1 To wLen
            Dim myfile = Mid(mybook, AK, 1)

            Dim IvTopFile As New FileInfo(NetPath & myfile & "OrdTop.iv4")
            If IvTopFile.Exists Then
                IvTopFile = Nothing
                LOADInvListFile(myfile, IvArayEndi, FindText, staff, payFilter, typeFilter, custrecnum, bot1, bot2, 0, 1)

                ' The warning does not end the loop, so any remaining books are still read.
                If IvArayEndi > 49997 Then
                    MsgBox("More then 50,000 Orders were found try redusing the number of books to search in!", MsgBoxStyle.Exclamation, "List Full")
                End If
            Else
                IvTopFile = Nothing
            End If
        Next AK


        ' toptext was seeded by AllActBut, OneActBut or cashbut and then extended with the filter
        ' words above.
        toplabel.Text = toptext
        countLabel.Text = IvArayEndi.ToString

        resetlistall()

        listPanel.Enabled = True
        LoadingLabel.Visible = False
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The three OK buttons differ only in the bot1 and bot2 pair passed to OkListSetupBut.
    ''' </summary>
    Private Sub OkTopBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkTopBut.Click
        OkListSetupBut(0, 0)
    End Sub

    Private Sub Ok20But_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok20But.Click
        OkListSetupBut(1, 0)
    End Sub

    Private Sub OkAllBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkAllBut.Click
        OkListSetupBut(1, 1)
    End Sub

    ''' <summary>
    ''' Closes the setup panel and re-enables the list controls without reloading, so the previous
    ''' list stays in place.
    ''' </summary>
    Private Sub ExitListSetupBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitListSetupBut.Click
        LoadingLabel.Visible = False
        newIvListPanel.Visible = False
        listPanel.Enabled = True
        totalPanel.Enabled = True
        toppanel.Enabled = True
        Listall.Enabled = True
    End Sub

    Private Sub AllActBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllActBut.Click
        ' custrecnum 0 goes to LOADInvListFile for the all-suppliers listing.
        custrecnum = 0
        FindTopLabel.Text = "List Orders For All Suppliers"
        toptext = "Orders For All Suppliers"
        newIvListPanel.Visible = True
        listPanel.Enabled = False
        toppanel.Enabled = False
        findBox.Text = ""
    End Sub

    Private Sub OneActBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OneActBut.Click
        ' custlisttype is set before custForm opens modally. If custrecnum is 0 after the dialog
        ' closes, the setup panel stays hidden.
        custlisttype = 3
        custForm.ShowDialog()
        Me.BringToFront()
        If custrecnum = 0 Then
            Exit Sub
        Else
            ' custrecnum is used directly as the index into custaray0 for the name.
            FindTopLabel.Text = "List Orders For " & Trim(custaray0(custrecnum).name0)
            toptext = "Orders For " & Trim(custaray0(custrecnum).name0)


            newIvListPanel.Visible = True
            listPanel.Enabled = False
            toppanel.Enabled = False
            findBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Sets custrecnum to 1 and, unlike AllActBut, also disables totalPanel and Listall;
    ''' ExitListSetupBut enables them again.
    ''' </summary>
    Private Sub cashbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        custrecnum = 1
        FindTopLabel.Text = "List Orders For Cash Accounts"
        toptext = "Orders For Cash Accounts"

        newIvListPanel.Visible = True
        listPanel.Enabled = False
        totalPanel.Enabled = False
        toppanel.Enabled = False
        Listall.Enabled = False
        findBox.Text = ""
    End Sub

    Private Sub CurrentBkCk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrentBkCk.Click
        BookAllCk.Checked = False
        CurrentBkCk.Checked = True
        EnteredBkCk.Checked = False
        ' Limits the search to the current order book prefix and locks bookBox so that prefix
        ' cannot be edited.
        bookBox.Text = CompSetup0.ordprefix0
        bookBox.Enabled = False
    End Sub

    Private Sub BookAllCk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BookAllCk.Click
        BookAllCk.Checked = True
        CurrentBkCk.Checked = False
        EnteredBkCk.Checked = False
        ' Twenty-six letters plus "0", each read as its own book by OkListSetupBut.
        bookBox.Text = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0"
        bookBox.Enabled = False
    End Sub

    Private Sub EnteredBkCk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnteredBkCk.Click


        ' OrElse means Asc is evaluated only when the trimmed text is non-empty, since Asc on an
        ' empty string raises an error. A null first character also counts as blank. The list
        ' falls back first to ordprefix0 and then, if still blank, to "A" for both fields.
        If (Trim(CompSetup0.ordprelist0) = "" OrElse Asc(CompSetup0.ordprelist0) = 0) Then CompSetup0.ordprelist0 = CompSetup0.ordprefix0
        If (Trim(CompSetup0.ordprelist0) = "" OrElse Asc(CompSetup0.ordprelist0) = 0) Then
            CompSetup0.ordprelist0 = "A"
            CompSetup0.ordprefix0 = "A"
        End If

        bookBox.Text = CompSetup0.ordprelist0
        BookAllCk.Checked = False
        CurrentBkCk.Checked = False
        EnteredBkCk.Checked = True
        bookBox.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is switched off first, so each click or key-up produces one update after the
        ' interval rather than a repeating one.
        Timer1.Enabled = False

        ' With no orders loaded, IvAray0 has no row for the focused item, and with no row focused
        ' there is none to show, so the phone boxes are left alone.
        If IvArayEndi > 0 And Listall.FocusedItem IsNot Nothing Then
            listallindex = Listall.FocusedItem.Index
            ' The focused row index plus one gives that order's IvAray0 entry.
            Mobbox.Text = Trim(IvAray0(listallindex + 1).MOB0)
            PHBox.Text = Trim(IvAray0(listallindex + 1).ph0)
        End If


    End Sub

    Private Sub Listall_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Listall.KeyUp
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Requires exactly one selected row, and that row must also be the focused one, because the
    ''' order is loaded from FocusedItem rather than from the selection.
    ''' </summary>
    Private Sub showbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showbut.Click
        Listall.Select()
        If Listall.Items.Count = 0 Then
            MsgBox("No Items In List ", 16, "Order list ")
            Exit Sub
        End If
        If Listall.SelectedIndices.Count = 0 Then
            MsgBox("A Reccord Was Not Selected", 16, "Order list ")
            Exit Sub
        End If
        If Listall.SelectedIndices.Count > 1 Then
            MsgBox("More then one Order was Highlighted please reselect!", 16, "Order list ")
            Exit Sub
        End If
        If Listall.FocusedItem.Selected = False Then
            MsgBox("The Last Order clicked was not Highlighted with focus." & Chr(13) & "Please Click and Highlight the Last Order Even if it looks ok.", 16, "Order list ")
            Exit Sub
        End If

        listallindex = Listall.FocusedItem.Index
        listallnum = listallindex + 1
        InvNumber = Val(IvAray0(listallnum).recordnum0)
        Pre = IvAray0(listallnum).IPre0

        ' loadOrder fills the shared order state for this book and number; invreturn is set to 1
        ' before ordTopForm is shown.
        loadOrder(Pre, InvNumber)


        invreturn = 1


        ordTopForm.Show()
        Me.Hide()


    End Sub
    Private Sub bookBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles findBox.KeyDown, bookBox.KeyDown
        ' Return or Down moves focus to the next tab stop and Up to the previous one, wrapping at
        ' the ends and entering nested containers.
        If e.KeyData = Keys.Return Or e.KeyData = Keys.Down Then
            SelectNextControl(sender, True, True, True, True)
            e.SuppressKeyPress = True
        End If
        If e.KeyData = Keys.Up Then
            SelectNextControl(sender, False, True, True, True)
            e.SuppressKeyPress = True
        End If

    End Sub

    Private Sub findBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles findBox.Leave
        ' Only text longer than one character is added to the autocomplete list, and repeats are
        ' not checked for.
        If Len(Trim(findBox.Text)) > 1 Then
            findBox.AutoCompleteCustomSource.Add(findBox.Text)
        End If
    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles UserLabel.Paint, orderLabel.Paint, jobLabel.Paint, Label4.Paint, Label12.Paint, Panel3.Paint, Panel1.Paint
        ' One shared handler draws the same border around all the listed labels and panels.
        panborder(sender, e, 155, 172, 220)
    End Sub

    Private Sub newIvBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles newIvBut.Click
        Listall.Select()
        ' Calls ordform's add handler directly, as if its add button had been clicked.
        ordform.addbut_Click(sender, e)
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Copies the selected order into the current book. The order is loaded from its own book, then
    ''' saved under the first free number in the ordprefix0 book with a reset header.
    ''' </summary>
    Private Sub copyIvBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copyIvBut.Click
        'check
        Listall.Select()
        Pre = CompSetup0.ordprefix0
        If Listall.Items.Count = 0 Then
            MsgBox("No Items In List ", 16, "Order list ")
            Exit Sub
        End If
        If Listall.SelectedIndices.Count = 0 Then
            MsgBox("A Reccord Was Not Selected", 16, "Order list ")
            Exit Sub
        End If
        If Listall.SelectedIndices.Count > 1 Then
            MsgBox("More then one Order was Highlighted please reselect!", 16, "Order list ")
            Exit Sub
        End If

        ' Uses the first selected index instead of FocusedItem, so focus does not matter here.
        listallindex = Listall.SelectedIndices(0)
        listallnum = listallindex + 1
        Dim myRecNum As Integer = Val(IvAray0(listallnum).recordnum0)
        Dim myBookPre As String = IvAray0(listallnum).IPre0

        loadOrder(myBookPre, myRecNum)

        ' FindEmptyOrder sets InvNumber to a free record in book Pre; a result of 0 means that
        ' book is full.
        FindEmptyOrder((Pre & "OrdTop.iv4"), 0, InvNumber, IvTopLn)

        If InvNumber = 0 Then
            MsgBox("Order max size is set to " & AllSetup0.OrdPerBook0 & Chr(13) & "And Order book " & Pre & " is Full!" & Chr(13) & "Please change Book Prefix first.", 16)
            Exit Sub
        End If

        ' Resets the header to status Q with today's date, no second page, and the email and print
        ' flags cleared; every other loaded field is copied as it is.
        IvTopRec0.Page2recnum0 = "0"
        IvTopRec0.Stat0 = "Q"
        IvTopRec0.IPre0 = Pre
        IvTopRec0.IDay0 = dateday0
        IvTopRec0.IMonth0 = datemonth0
        IvTopRec0.IYear0 = dateyear0
        IvTopRec0.crdate0 = dateyear0 & datemonth0 & dateday0
        IvTopRec0.sentEmail0 = "0" '  set to not yet sent
        IvTopRec0.printStat0 = "0" '  set to not printing

        saveOrder(Pre, InvNumber)

        ' newinvtag marks the order being shown as a new one.
        newinvtag = 1
        invreturn = 1
        ordTopForm.Show()
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Shared hover handler for the filter checkboxes and the staff combo, showing each control's
    ''' Tag in helpbox.
    ''' </summary>
    Private Sub PayAllCk_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles salesCombo.MouseEnter, PayAllCk.MouseEnter, FormAllCk.MouseEnter, PaidCk.MouseEnter, NotPaidCk.MouseEnter, BookAllCk.MouseEnter, SalesCk.MouseEnter, EnteredBkCk.MouseEnter, CurrentBkCk.MouseEnter, LaybuyCk.MouseEnter, IvCk.MouseEnter
        helpbox.Text = sender.tag
    End Sub

End Class
