' Shows the orders held in the shared array IvAray0 (entries 1 to IvArayEndi) in a virtual
' ListView, sorted by the column number in sort, and lets the user select, search, total and print
' them. Each time the form becomes visible, resetlistall sorts the array, finds the row matching
' InvNumber and Pre, and focuses it. RetrieveVirtualItem then builds each visible row on demand
' from the 1-based array. Column clicks and typed keys store the focused order in InvNumber and
' Pre before re-sorting, so that order stays selected. The total labels show either whole-list
' totals or sums for the selected rows.
Partial Public Class listForm
    Inherits System.Windows.Forms.Form

    Private Sub listForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = CurDir() & "\ Orders - " & bizName

        ' If the list prefix is blank or begins with a null character, it takes the order prefix.
        ' If that is also blank, both prefixes become "A".
        If Trim$(CompSetup0.ordprelist0) = "" OrElse Asc(CompSetup0.ordprelist0) = 0 Then CompSetup0.ordprelist0 = CompSetup0.ordprefix0
        If Trim$(CompSetup0.ordprelist0) = "" OrElse Asc(CompSetup0.ordprelist0) = 0 Then
            CompSetup0.ordprelist0 = "A"
            CompSetup0.ordprefix0 = "A"
        End If
        bookBox.Text = CompSetup0.ordprelist0
        ' All three boxes are cleared first, so only the handler picked by listbooktype0 sets a
        ' book choice: 0 for all, 1 for current, 2 for entered. Any other value leaves none
        ' checked.
        BookAllCk.Checked = False
        CurrentBkCk.Checked = False
        EnteredBkCk.Checked = False
        If Val(CompSetup0.listbooktype0) = 0 Then BookAllCk_Click(Nothing, Nothing)
        If Val(CompSetup0.listbooktype0) = 1 Then CurrentBkCk_Click(Nothing, Nothing)
        If Val(CompSetup0.listbooktype0) = 2 Then EnteredBkCk_Click(Nothing, Nothing)

    End Sub

    Private Sub listForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        ' The work below runs on each showing, not on hiding, so the list is re-sorted and
        ' reselected whenever the form returns.
        If Me.Visible = False Then Exit Sub

        salesCombo.Items.Clear()
        ' Fills the salesperson combo from User0 entries 1 to 50, a fixed count, whether or not
        ' those entries are set.
        For I = 1 To 50
            salesCombo.Items.Add(User0(I).userNum0 & " - " & User0(I).username0)
        Next

        listPanel.Enabled = True
        totalPanel.Visible = True
        Call resetlistall()
        Listall.Focus()
    End Sub

    Sub resetlistall()
        ' With errors resumed, a failing step is skipped and the later steps still run, so the
        ' cursor, loading label and EndUpdate are always restored.
        On Error Resume Next
        LoadingLabel.Visible = True
        LoadingLabel.Text = " Sorting List "
        LoadingLabel.Refresh()
        Me.Cursor = Cursors.WaitCursor
        ' listallnum is a 1-based array position, so values outside 1..IvArayEndi are reset to 1.
        ' For example, 35 becomes 1 when the list holds 30 orders.
        If listallnum = 0 Or listallnum > IvArayEndi Then listallnum = 1
        Listall.BeginUpdate()

        If IvArayEndi > 1 Then
            ' Sorts entries 1 to IvArayEndi by the current sort column through a System.Array
            ' reference, then assigns the result back. A list of one order or none is not sorted.
            Dim arr As System.Array = IvAray0
            ArraySort(arr, sort, 1, IvArayEndi)
            IvAray0 = arr
        End If
        ' Looks for the remembered order, prefix plus number, at its new position after the sort.
        ' If nothing matches, listallnum keeps its earlier value.
        For I = 1 To IvArayEndi
            If InvNumber = Val(IvAray0(I).recordnum0) And Pre = IvAray0(I).IPre0 Then
                listallnum = I
                Exit For
            End If
        Next
        Listall.VirtualListSize = IvArayEndi
        ' ListView indexes are 0-based while IvAray0 is 1-based, hence the minus one.
        listallindex = listallnum - 1
        ' Multi-select is turned off while the row is selected, so only that row ends up selected.
        ' It is turned back on afterwards so the user can tag several rows.
        Listall.MultiSelect = False
        Listall.Items(listallindex).Focused = True
        Listall.Items(listallindex).Selected = True
        Listall.EnsureVisible(listallindex)

        'Sets up for First floaded row so when down arrow is pressed it will be highlighed
        Listall.Focus()
        Listall.MultiSelect = True

        ' Lavender marks whole-list totals. taggedbut_Click uses yellow for totals of selected
        ' rows.
        NotPaidLabel.BackColor = Color.Lavender
        PaidLabel.BackColor = Color.Lavender
        totLabel.BackColor = Color.Lavender
        NotPaidLabel.Text = Format$(listNPaid, "currency")
        PaidLabel.Text = Format$(listpaid, "currency")
        totLabel.Text = Format$(listtot, "currency")

        Me.Cursor = Cursors.Default
        LoadingLabel.Visible = False
        LoadingLabel.Refresh()
        Listall.EndUpdate()
        ' Timer1 runs again after each rebuild. KeyDown switches it off for keys other than Up and
        ' Down.
        Timer1.Enabled = True

    End Sub


    Private Sub Listall_RetrieveVirtualItem(ByVal sender As Object, ByVal e As System.Windows.Forms.RetrieveVirtualItemEventArgs) Handles Listall.RetrieveVirtualItem
        ' Row n of the ListView shows IvAray0(n + 1). The item text is ArayRecNum0, and the
        ' subitems below must stay in column order.
        e.Item = New ListViewItem(IvAray0(e.ItemIndex + 1).ArayRecNum0)
        taglink = "    "
        listage = ""
        ' Stat0 selects the status text and colour. When hiretag0 is "O", an "-OD" variant with
        ' its own colour is used. P and C have no variant, and unknown codes leave the status
        ' blank in the default colour.
        If IvAray0(e.ItemIndex + 1).Stat0 = "N" Then
            If IvAray0(e.ItemIndex + 1).hiretag0 <> "O" Then listage = "Order" : e.Item.ForeColor = Color.Navy _
                Else listage = "Order-OD" : e.Item.ForeColor = Color.Firebrick
        End If
        If IvAray0(e.ItemIndex + 1).Stat0 = "Q" Then If IvAray0(e.ItemIndex + 1).hiretag0 <> "O" Then listage = "P / A" : e.Item.ForeColor = Color.BlueViolet _
            Else listage = "P / A-OD" : e.Item.ForeColor = Color.Purple
        If IvAray0(e.ItemIndex + 1).Stat0 = "R" Then If IvAray0(e.ItemIndex + 1).hiretag0 <> "O" Then listage = "Return" : e.Item.ForeColor = Color.LimeGreen _
            Else listage = "Return-OD" : e.Item.ForeColor = Color.Red
        If IvAray0(e.ItemIndex + 1).Stat0 = "P" Then listage = "Finalised" : e.Item.ForeColor = RGB(32, 32, 32)
        If IvAray0(e.ItemIndex + 1).Stat0 = "D" Then If IvAray0(e.ItemIndex + 1).hiretag0 <> "O" Then listage = "Supplied" : e.Item.ForeColor = Color.DodgerBlue _
            Else listage = "Supply-OD" : e.Item.ForeColor = Color.Sienna
        If IvAray0(e.ItemIndex + 1).Stat0 = "C" Then listage = "Credited" : e.Item.ForeColor = Color.Green

        ' Rows alternate between two pale blues by their 1-based position. Rows with both
        ' printStat0 and sentEmail0 equal to "0" are shown light yellow instead.
        If (e.ItemIndex + 1) Mod 2 = 0 Then e.Item.BackColor = Color.FromArgb(247, 250, 255) _
            Else e.Item.BackColor = Color.FromArgb(235, 245, 255)
        If IvAray0(e.ItemIndex + 1).printStat0 = "0" And IvAray0(e.ItemIndex + 1).sentEmail0 = "0" Then e.Item.BackColor = Color.LightGoldenrodYellow

        ' The order column is the trimmed prefix followed by Val of recordnum0, so leading zeros
        ' drop. For example, "A" and "00123" give "A123".
        e.Item.SubItems.Add(Trim$(IvAray0(e.ItemIndex + 1).IPre0) & Val(IvAray0(e.ItemIndex + 1).recordnum0).ToString)
        ' "# " before the account and name columns marks an order with a linked account number
        ' above zero.
        If Val(IvAray0(e.ItemIndex + 1).LinkedActnum0) > 0 Then taglink = "# " _
            Else taglink = "  "
        e.Item.SubItems.Add(taglink & Val(IvAray0(e.ItemIndex + 1).Actnum0).ToString)
        e.Item.SubItems.Add(taglink & Trim(IvAray0(e.ItemIndex + 1).name0) & "  " & Trim(IvAray0(e.ItemIndex + 1).first0))
        e.Item.SubItems.Add(listage)
        e.Item.SubItems.Add(Trim(IvAray0(e.ItemIndex + 1).md0 & "-" & IvAray0(e.ItemIndex + 1).term0))
        ' Reads crdate0 as year (characters 1-4), month (5-6) and day (7-8), and shows it as
        ' day-month-year followed by time0.
        e.Item.SubItems.Add(Trim(Mid(IvAray0(e.ItemIndex + 1).crdate0, 7, 2) & "-" & Mid(IvAray0(e.ItemIndex + 1).crdate0, 5, 2) & "-" & Mid(IvAray0(e.ItemIndex + 1).crdate0, 1, 4)) & _
            "  " & IvAray0(e.ItemIndex + 1).time0)

        e.Item.SubItems.Add(Trim(IvAray0(e.ItemIndex + 1).IDay0 & "-" & IvAray0(e.ItemIndex + 1).IMonth0 & "-" & IvAray0(e.ItemIndex + 1).IYear0))
        ' Later tests override earlier ones, so both flags at "1" give "Email+Print" and neither
        ' gives " No ".
        taglink = " No "

        If IvAray0(e.ItemIndex + 1).sentEmail0 = "1" Then taglink = "Emailed"

        If IvAray0(e.ItemIndex + 1).printStat0 = "1" Then taglink = "Printed"

        If IvAray0(e.ItemIndex + 1).printStat0 = "1" And IvAray0(e.ItemIndex + 1).sentEmail0 = "1" Then taglink = "Email+Print"
        e.Item.SubItems.Add(taglink)


        If Val(IvAray0(e.ItemIndex + 1).PartPaid0) <> 0 Then
            taglink = "<"
        Else
            taglink = " "

        End If

        ' The balance column is invTotal0 minus PartPaid0, in currency format. "<" is appended
        ' when any part payment exists; for example, a total of 100 with 40 paid shows 60.00
        ' followed by "<".
        e.Item.SubItems.Add(Format$(Val(IvAray0(e.ItemIndex + 1).invTotal0) - Val(IvAray0(e.ItemIndex + 1).PartPaid0), "c") & taglink)

        e.Item.SubItems.Add(Trim(IvAray0(e.ItemIndex + 1).job0))
        e.Item.SubItems.Add(Trim(IvAray0(e.ItemIndex + 1).order0))
        e.Item.SubItems.Add(Trim(IvAray0(e.ItemIndex + 1).contact0))

    End Sub

    Private Sub Listall_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles Listall.ColumnClick
        If Listall.Items.Count = 0 Then Exit Sub

        ' Drops the first character, the "*" marker, from the old sort header before the marker
        ' moves to the new column.
        Listall.Columns(sort).Text = Mid(Listall.Columns(sort).Text, 2,
        Len(Listall.Columns(sort).Text) - 1)
        sort = e.Column
        Listall.Columns(sort).Text = "*" & Listall.Columns(sort).Text
        ' The focused order is recorded so resetlistall can find and reselect it after re-sorting.
        ' The Count check above ensures a focused row exists.
        listallindex = Listall.FocusedItem.Index
        listallnum = listallindex + 1

        InvNumber = Val(IvAray0(listallnum).recordnum0)
        Pre = IvAray0(listallnum).IPre0
        resetlistall()
        Listall.Focus()
    End Sub

    Private Sub Listall_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Listall.MouseEnter
        ' When rf is 1 and the XP flag is set, the list is redrawn once and rf is cleared.
        If rf = 1 And Utilfile0.windowsXP0 = "1" Then
            ' If XP then this need to be added
            Listall.Refresh()
            rf = 0
        End If

        If listPanel.Enabled = True Then Listall.Focus()
        ' The help box shows the Tag text of the control under the mouse.
        helpbox.Text = sender.tag
    End Sub

    Private Sub texitbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles texitbut.Click
        ' listreturn picks where closing returns to: 3 or any unset value goes to ordform, and 2
        ' goes to custForm. The value is reset to 0 after use, and the form is hidden rather than
        ' closed so its state remains.
        If listreturn = 3 Then
            listreturn = 0
            ordform.Show()
            Me.Hide()
            Return
        End If
        If listreturn = 2 Then
            listreturn = 0
            custForm.Show()
            Me.Hide()
            Return
        End If
        ordform.Show()
        Me.Hide()
    End Sub

    Private Sub tmaxbut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmaxbut.Click

        ' Toggles the size. A maximized window returns to 1024x718, a window smaller than that is
        ' set to 1024x718, and any other size is maximized.
        If Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal
            Me.Height = 718
            Me.Width = 1024
            Listall.Focus()
            Exit Sub
        End If
        If Me.Height < 710 And Me.Width < 1010 Then
            Me.Height = 718
            Me.Width = 1024
        Else
            Me.WindowState = FormWindowState.Maximized
        End If
        Listall.Focus()
    End Sub

    Private Sub exitbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitbut.Click
        texitbut_Click(0, e)
    End Sub

    Private Sub nottagbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nottagbut.Click
        NotPaidLabel.BackColor = Color.Lavender
        PaidLabel.BackColor = Color.Lavender
        totLabel.BackColor = Color.Lavender
        NotPaidLabel.Text = Format$(listNPaid, "currency")
        PaidLabel.Text = Format$(listpaid, "currency")
        totLabel.Text = Format$(listtot, "currency")
        Listall.Focus()
    End Sub

    Private Sub taggedbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles taggedbut.Click
        NotPaidLabel.BackColor = Color.Yellow
        PaidLabel.BackColor = Color.Yellow
        totLabel.BackColor = Color.Yellow
        ' Sums only the selected rows. Every row adds invTotal0 to the total. Quotes (Q) add
        ' nothing to paid or unpaid, and finalised orders (P) count as fully paid. Other orders
        ' split into part-paid and remainder; for example, status N with total 100 and 30
        ' part-paid adds 100, 30 and 70.
        I = 0
        sublisttot = 0
        sublistNPaid = 0
        sublistpaid = 0
        ' SelectedIndices are 0-based, hence I + 1 into the array.
        For Each I In Listall.SelectedIndices
            sublisttot = sublisttot + CDec(Val(IvAray0(I + 1).invTotal0))
            If IvAray0(I + 1).Stat0 <> "Q" Then
                If IvAray0(I + 1).Stat0 = "P" Then
                    sublistpaid = sublistpaid + CDec(Val(IvAray0(I + 1).invTotal0))
                Else
                    sublistpaid = sublistpaid + CDec(Val(IvAray0(I + 1).PartPaid0))
                    sublistNPaid = sublistNPaid + CDec(Val(IvAray0(I + 1).invTotal0) - Val(IvAray0(I + 1).PartPaid0))
                End If
            End If
        Next
        NotPaidLabel.Text = Format$(sublistNPaid, "currency")
        PaidLabel.Text = Format$(sublistpaid, "currency")
        totLabel.Text = Format$(sublisttot, "currency")
        Listall.Focus()
    End Sub

    Private Sub Listall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Listall.Click
        ' Any click on the list switches the labels back to whole-list totals.
        nottagbut_Click(0, e)
    End Sub

    Private Sub Listall_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Listall.DoubleClick
        nottagbut_Click(0, e)

        ' A double-click opens the order only when at most one row is selected and the panel is
        ' enabled.
        If Listall.SelectedIndices.Count < 2 Then
            If listPanel.Enabled = True Then showbut_Click(0, e) : Return

        End If
    End Sub

    Private Sub Listall_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Listall.KeyDown
        nottagbut_Click(0, e)
        ' Enter opens the focused order. Up and Down clear the type-ahead buffer and leave the
        ' timer running.
        If e.KeyData = Keys.Return Then If listPanel.Enabled = True Then showbut_Click(0, e)
        If e.KeyData = Keys.Up Then keysfind = "" : Exit Sub
        If e.KeyData = Keys.Down Then keysfind = "" : Exit Sub
        Timer1.Enabled = False
    End Sub

    Private Sub listall_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Listall.KeyPress
startSearch:

        ' Only printable ASCII characters extend the type-ahead search. Any other key clears the
        ' buffer.
        If Asc(e.KeyChar) < 32 Or Asc(e.KeyChar) > 126 Then keysfind = "" : Exit Sub

        ' Typing searches by order number, so the sort is first switched to column 1 and the
        ' focused order is kept selected. A list with no focused row (an empty one) keeps its sort.
        If sort <> 1 And Listall.FocusedItem IsNot Nothing Then
            Listall.Columns(sort).Text = Mid(Listall.Columns(sort).Text, 2, Len(Listall.Columns(sort).Text) - 1)
            sort = 1
            Listall.Columns(sort).Text = "*" & Listall.Columns(sort).Text
            listallindex = Listall.FocusedItem.Index
            listallnum = listallindex + 1
            InvNumber = Val(IvAray0(listallnum).recordnum0)
            Pre = IvAray0(listallnum).IPre0
            Call resetlistall()
            Listall.Focus()
        End If

        ' The buffer is compared case-insensitively with the start of the stored prefix plus
        ' recordnum0, not the Val form shown in the column.
        keysfind = keysfind & (e.KeyChar)

        For I = 1 To IvArayEndi

            If Mid(UCase(IvAray0(I).IPre0 & IvAray0(I).recordnum0),
           1, Len(keysfind)) = UCase(keysfind) Then listallnum = I : repeat = 0 : Exit For
        Next
        If I = IvArayEndi + 1 Then
            If repeat = 1 Then
                keysfind = ""
                Beep()
                repeat = 0
                Exit Sub
            End If
            Beep()
            keysfind = ""
            repeat = 1
            GoTo startSearch
        End If
        ' Clearing KeyChar stops the ListView's own key handling from moving the selection away
        ' from the match.
        e.KeyChar = vbNullChar
        listallindex = listallnum - 1
        Listall.MultiSelect = False
        Listall.Items(listallindex).Focused = True
        Listall.Items(listallindex).Selected = True
        Listall.EnsureVisible(listallindex)
        Listall.Focus()
        Listall.MultiSelect = True
    End Sub

    Private Sub findBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Tminbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tminbut.Click
        Me.WindowState = FormWindowState.Minimized

    End Sub

    Private Sub exitbut_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles salesbut.MouseEnter, printBut.MouseEnter, OneActBut.MouseEnter, showbut.MouseEnter, exitbut.MouseEnter, _
        taggedbut.MouseEnter, nottagbut.MouseEnter, Label7.MouseEnter, Label6.MouseEnter, Label5.MouseEnter, NotPaidLabel.MouseEnter, totLabel.MouseEnter, _
        tmaxbut.MouseEnter, texitbut.MouseEnter, Tminbut.MouseEnter, helpbox.MouseEnter, helpBut.MouseEnter, findBox.MouseEnter, ExitListSetupBut.MouseEnter, _
        bookBox.MouseEnter, AllActBut.MouseEnter, OkAllBut.MouseEnter, Ok20But.MouseEnter, OkTopBut.MouseEnter, PHBox.MouseEnter, Mobbox.MouseEnter, _
        copyIvBut.MouseEnter, newIvBut.MouseEnter, delInvBut.MouseEnter, npaidBut.MouseEnter, AllBut.MouseEnter, PABut.MouseEnter, paidBut.MouseEnter
        helpbox.Text = sender.tag
    End Sub
    Private Sub printBut_Click(sender As Object, e As EventArgs) Handles printBut.Click
        Listall.Select()
        If Listall.Items.Count = 0 Then
            MsgBox("No Items In List ")
            Exit Sub
        End If
        CNT = 0
        If Listall.SelectedIndices.Count > 1 Then
            ' MsgBox returns 6 for Yes. CNT 6 means print selected rows only and 0 means print
            ' all. The selected-row totals are recalculated either way.
            CNT = MsgBox("Press YES to print Selected Items Only" & Chr(13) & "Press NO to print All items.", vbQuestion + vbYesNo, "More than one Item was selected")
            If CNT <> 6 Then CNT = 0
            taggedbut_Click(0, e)
        End If
        ' Document type 4 with one copy is set before printtype runs. Afterwards Activate and
        ' BringToFront bring this form forward again.
        doctype = 4
        copys = 1
        Call printtype()
        Activate()
        BringToFront()

    End Sub

End Class
