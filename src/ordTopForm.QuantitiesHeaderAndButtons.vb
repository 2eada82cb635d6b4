' Handles row editing, header fields and button actions on the order form, all sharing the
' form-level state InvMode, Row, lastrow, the order header IvTopRec0 and the line array ivlist0.
' Each of the 80 quantity and received text boxes stores its row index in Tag. Entering a box
' first greys the previously active row, then switches Row to the new one; leaving writes the text
' back into ivlist0 and calls calcBotLine. Setup checkboxes copy their state into CompSetup0 as
' "1"/"0" strings and persist it with saveone. The OrdCk handler returns an order to status "N",
' running AdjustStockAndSales over every line before and after the status change.
Option Strict Off
Option Explicit On
Partial Public Class ordTopForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mirrors CompSetup0.wordRAP0; it is changed both by the user and by wrapBut_Click.
    ''' </summary>
    Friend WithEvents WordRapCk As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Height is restored to 306 by ReturnBut_Click, together with ViewButPanel.
    ''' </summary>
    Friend WithEvents EditButPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' Shrunk to 48 by viewTotBut_Click so that only its buttons show, and restored to 306 by
    ''' ReturnBut_Click.
    ''' </summary>
    Friend WithEvents ViewButPanel As System.Windows.Forms.Panel

    Private Sub qtyCol_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TextBox241.Enter, TextBox242.Enter, TextBox243.Enter, TextBox244.Enter, TextBox245.Enter, TextBox246.Enter, _
        TextBox247.Enter, TextBox248.Enter, TextBox249.Enter, TextBox250.Enter, TextBox251.Enter, TextBox252.Enter, _
        TextBox253.Enter, TextBox254.Enter, TextBox255.Enter, TextBox256.Enter, TextBox257.Enter, TextBox258.Enter, _
        TextBox259.Enter, TextBox260.Enter, TextBox261.Enter, TextBox262.Enter, TextBox263.Enter, TextBox264.Enter, _
        TextBox265.Enter, TextBox266.Enter, TextBox267.Enter, TextBox268.Enter, TextBox269.Enter, TextBox270.Enter, _
        TextBox271.Enter, TextBox272.Enter, TextBox273.Enter, TextBox274.Enter, TextBox275.Enter, TextBox276.Enter, _
        TextBox277.Enter, TextBox278.Enter, TextBox279.Enter, TextBox280.Enter, TextBox281.Enter, TextBox282.Enter, _
        TextBox283.Enter, TextBox284.Enter, TextBox285.Enter, TextBox286.Enter, TextBox287.Enter, TextBox288.Enter, _
        TextBox289.Enter, TextBox290.Enter, TextBox291.Enter, TextBox292.Enter, TextBox293.Enter, TextBox294.Enter, _
        TextBox295.Enter, TextBox296.Enter, TextBox297.Enter, TextBox298.Enter, TextBox299.Enter, TextBox300.Enter, _
        TextBox301.Enter, TextBox302.Enter, TextBox303.Enter, TextBox304.Enter, TextBox305.Enter, TextBox306.Enter, _
        TextBox307.Enter, TextBox308.Enter, TextBox309.Enter, TextBox310.Enter, TextBox311.Enter, TextBox312.Enter, _
        TextBox313.Enter, TextBox314.Enter, TextBox315.Enter, TextBox316.Enter, TextBox317.Enter, TextBox318.Enter, _
        TextBox319.Enter, TextBox320.Enter

        ' Rows are locked when the form is in view mode (InvMode 0) or the order status is P, D or
        ' C; the box is made read-only and focus moves to namebox, so the user cannot stay in the
        ' column.
        If InvMode = 0 Or IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "D" Or IvTopRec0.Stat0 = "C" Then
            sender.ReadOnly = True : namebox.Focus()
        Else

            sender.ReadOnly = False
            ' Row still holds the previously active row at this point, so these five lines grey
            ' out the old row before Row is reassigned below; swapping the order would grey the
            ' row being entered.
            partbox(Row).BackColor = RGB(240, 240, 240)
            costbox(Row).BackColor = RGB(240, 240, 240)
            taxbox(Row).BackColor = RGB(240, 240, 240)
            Qtybox(Row).BackColor = RGB(240, 240, 240)
            recvbox(Row).BackColor = RGB(240, 240, 240)  'To clean all fields
            ' Tag holds the row index shared by partbox, costbox, taxbox, Qtybox, recvbox and
            ' ivlist0; Option Strict Off allows this late-bound read.
            Row = sender.tag 'decide what box we are in
            sender.BackColor = Color.White
            helpbox.Text = "Enter the Ordered Quantity"
            ' InvReTotal runs only when focus moves to a different row, not when it moves between
            ' columns of the same row; lastrow records the row it last ran for.
            If Row <> lastrow Then InvReTotal() : lastrow = Row 'you have swap to a new row recalculate
            ' Reloads the box from the stored line so the user edits the saved quantity without
            ' padding; SelectAll lets typing replace it.
            Qtybox(Row).Text = Trim(ivlist0(Row).Qty0)
            Qtybox(Row).SelectAll()
        End If
    End Sub

    Private Sub qtyCol_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TextBox241.Leave, TextBox242.Leave, TextBox243.Leave, TextBox244.Leave, TextBox245.Leave, TextBox246.Leave, _
        TextBox247.Leave, TextBox248.Leave, TextBox249.Leave, TextBox250.Leave, TextBox251.Leave, TextBox252.Leave, _
        TextBox253.Leave, TextBox254.Leave, TextBox255.Leave, TextBox256.Leave, TextBox257.Leave, TextBox258.Leave, _
        TextBox259.Leave, TextBox260.Leave, TextBox261.Leave, TextBox262.Leave, TextBox263.Leave, TextBox264.Leave, _
        TextBox265.Leave, TextBox266.Leave, TextBox267.Leave, TextBox268.Leave, TextBox269.Leave, TextBox270.Leave, _
        TextBox271.Leave, TextBox272.Leave, TextBox273.Leave, TextBox274.Leave, TextBox275.Leave, TextBox276.Leave, _
        TextBox277.Leave, TextBox278.Leave, TextBox279.Leave, TextBox280.Leave, TextBox281.Leave, TextBox282.Leave, _
        TextBox283.Leave, TextBox284.Leave, TextBox285.Leave, TextBox286.Leave, TextBox287.Leave, TextBox288.Leave, _
        TextBox289.Leave, TextBox290.Leave, TextBox291.Leave, TextBox292.Leave, TextBox293.Leave, TextBox294.Leave, _
        TextBox295.Leave, TextBox296.Leave, TextBox297.Leave, TextBox298.Leave, TextBox299.Leave, TextBox300.Leave, _
        TextBox301.Leave, TextBox302.Leave, TextBox303.Leave, TextBox304.Leave, TextBox305.Leave, TextBox306.Leave, _
        TextBox307.Leave, TextBox308.Leave, TextBox309.Leave, TextBox310.Leave, TextBox311.Leave, TextBox312.Leave, _
        TextBox313.Leave, TextBox314.Leave, TextBox315.Leave, TextBox316.Leave, TextBox317.Leave, TextBox318.Leave, _
        TextBox319.Leave, TextBox320.Leave

        ' Uses the same lock test as qtyCol_Enter, so nothing is written back while rows are
        ' locked.
        If InvMode = 0 Or IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "D" Or IvTopRec0.Stat0 = "C" Then Exit Sub 'if mode is 0 then can't edit table rows
        ' Row is read from Tag again rather than trusted from the Enter handler, so the write goes
        ' to the row this box belongs to.
        Row = sender.tag   'just to avoid erros incase i delete a row
        ' Quantities are stored padded to six characters, e.g. "12" becomes "12" plus four spaces;
        ' PadRight does not shorten longer text.
        ivlist0(Row).Qty0 = Trim(Qtybox(Row).Text).PadRight(6)
        ' Recomputes the edited row's line values from the new quantity.
        calcBotLine(Row)
    End Sub

    Private Sub receivedCol_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TextBox361.MouseEnter, TextBox362.MouseEnter, TextBox363.MouseEnter, TextBox364.MouseEnter, _
        TextBox365.MouseEnter, TextBox366.MouseEnter, TextBox367.MouseEnter, TextBox368.MouseEnter, TextBox369.MouseEnter, _
        TextBox370.MouseEnter, TextBox371.MouseEnter, TextBox372.MouseEnter, TextBox373.MouseEnter, TextBox374.MouseEnter, _
        TextBox375.MouseEnter, TextBox376.MouseEnter, TextBox377.MouseEnter, TextBox378.MouseEnter, TextBox379.MouseEnter, _
        TextBox380.MouseEnter, TextBox341.MouseEnter, TextBox342.MouseEnter, TextBox343.MouseEnter, TextBox344.MouseEnter, _
        TextBox345.MouseEnter, TextBox346.MouseEnter, TextBox347.MouseEnter, TextBox348.MouseEnter, TextBox349.MouseEnter, _
        TextBox350.MouseEnter, TextBox351.MouseEnter, TextBox352.MouseEnter, TextBox353.MouseEnter, TextBox354.MouseEnter, _
        TextBox355.MouseEnter, TextBox356.MouseEnter, TextBox357.MouseEnter, TextBox358.MouseEnter, TextBox359.MouseEnter, _
        TextBox360.MouseEnter, TextBox381.MouseEnter, TextBox382.MouseEnter, TextBox383.MouseEnter, TextBox384.MouseEnter, _
        TextBox385.MouseEnter, TextBox386.MouseEnter, TextBox387.MouseEnter, TextBox388.MouseEnter, TextBox389.MouseEnter, _
        TextBox390.MouseEnter, TextBox391.MouseEnter, TextBox392.MouseEnter, TextBox393.MouseEnter, TextBox394.MouseEnter, _
        TextBox395.MouseEnter, TextBox396.MouseEnter, TextBox397.MouseEnter, TextBox398.MouseEnter, TextBox399.MouseEnter, _
        TextBox400.MouseEnter, TextBox322.MouseEnter, TextBox323.MouseEnter, TextBox324.MouseEnter, TextBox325.MouseEnter, _
        TextBox326.MouseEnter, TextBox327.MouseEnter, TextBox328.MouseEnter, TextBox329.MouseEnter, TextBox330.MouseEnter, _
        TextBox331.MouseEnter, TextBox332.MouseEnter, TextBox333.MouseEnter, TextBox334.MouseEnter, TextBox335.MouseEnter, _
        TextBox336.MouseEnter, TextBox337.MouseEnter, TextBox338.MouseEnter, TextBox339.MouseEnter, TextBox340.MouseEnter, _
        TextBox321.MouseEnter
        ' Shown on hover only; the Enter handler below sets a slightly different text when the box
        ' gets focus.
        helpbox.Text = "Type in the quantity of items received  OR  use the ALL button to set received.   Note: Any number typed, " & _
          "will be added to the current number automatically"

    End Sub

    Private Sub receivedCol_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TextBox361.Enter, TextBox362.Enter, TextBox363.Enter, TextBox364.Enter, TextBox365.Enter, TextBox366.Enter, _
        TextBox367.Enter, TextBox368.Enter, TextBox369.Enter, TextBox370.Enter, TextBox371.Enter, TextBox372.Enter, _
        TextBox373.Enter, TextBox374.Enter, TextBox375.Enter, TextBox376.Enter, TextBox377.Enter, TextBox378.Enter, _
        TextBox379.Enter, TextBox380.Enter, TextBox341.Enter, TextBox342.Enter, TextBox343.Enter, TextBox344.Enter, _
        TextBox345.Enter, TextBox346.Enter, TextBox347.Enter, TextBox348.Enter, TextBox349.Enter, TextBox350.Enter, _
        TextBox351.Enter, TextBox352.Enter, TextBox353.Enter, TextBox354.Enter, TextBox355.Enter, TextBox356.Enter, _
        TextBox357.Enter, TextBox358.Enter, TextBox359.Enter, TextBox360.Enter, TextBox381.Enter, TextBox382.Enter, _
        TextBox383.Enter, TextBox384.Enter, TextBox385.Enter, TextBox386.Enter, TextBox387.Enter, TextBox388.Enter, _
        TextBox389.Enter, TextBox390.Enter, TextBox391.Enter, TextBox392.Enter, TextBox393.Enter, TextBox394.Enter, _
        TextBox395.Enter, TextBox396.Enter, TextBox397.Enter, TextBox398.Enter, TextBox399.Enter, TextBox400.Enter, _
        TextBox322.Enter, TextBox323.Enter, TextBox324.Enter, TextBox325.Enter, TextBox326.Enter, TextBox327.Enter, _
        TextBox328.Enter, TextBox329.Enter, TextBox330.Enter, TextBox331.Enter, TextBox332.Enter, TextBox333.Enter, _
        TextBox334.Enter, TextBox335.Enter, TextBox336.Enter, TextBox337.Enter, TextBox338.Enter, TextBox339.Enter, _
        TextBox340.Enter, TextBox321.Enter

        ' Applies the same lock rule as the quantity column: view mode or status P, D or C makes
        ' the box read-only and sends focus to namebox.
        If InvMode = 0 Or IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "D" Or IvTopRec0.Stat0 = "C" Then
            sender.ReadOnly = True : namebox.Focus()
        Else
            sender.ReadOnly = False  'can now type
            ' Greys the previous row (Row not yet updated) before switching to the row named by
            ' this box's Tag, as in qtyCol_Enter.
            partbox(Row).BackColor = RGB(240, 240, 240)
            costbox(Row).BackColor = RGB(240, 240, 240)
            taxbox(Row).BackColor = RGB(240, 240, 240)
            Qtybox(Row).BackColor = RGB(240, 240, 240)
            recvbox(Row).BackColor = RGB(240, 240, 240) 'To clean all field
            Row = sender.tag 'decide what box we are in
            sender.BackColor = Color.White
            If Row <> lastrow Then InvReTotal() : lastrow = Row 'you have swap to a new row recalculate

            ' While editing, the box shows only the quantity received this time (CurrQtyRecv0),
            ' not the running total that receivedCol_Leave leaves on display.
            recvbox(Row).Text = Trim(ivlist0(Row).CurrQtyRecv0)
            If Val(recvbox(Row).Text) = 0 Then recvbox(Row).Text = Trim(ivlist0(Row).CurrQtyRecv0) : 'insert the qty automatically into the field
            helpbox.Text = "Type in the quantity of items received  OR  leave Blank if all parts were received.   Note: Any number typed, will be added to the current number automatically"
            recvbox(Row).SelectAll()
        End If

    End Sub

    Private Sub receivedCol_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TextBox361.Leave, TextBox362.Leave, TextBox363.Leave, TextBox364.Leave, TextBox365.Leave, _
        TextBox366.Leave, TextBox367.Leave, TextBox368.Leave, TextBox369.Leave, TextBox370.Leave, TextBox371.Leave, _
        TextBox372.Leave, TextBox373.Leave, TextBox374.Leave, TextBox375.Leave, TextBox376.Leave, TextBox377.Leave, _
        TextBox378.Leave, TextBox379.Leave, TextBox380.Leave, TextBox341.Leave, TextBox342.Leave, TextBox343.Leave, _
        TextBox344.Leave, TextBox345.Leave, TextBox346.Leave, TextBox347.Leave, TextBox348.Leave, TextBox349.Leave, _
        TextBox350.Leave, TextBox351.Leave, TextBox352.Leave, TextBox353.Leave, TextBox354.Leave, TextBox355.Leave, _
        TextBox356.Leave, TextBox357.Leave, TextBox358.Leave, TextBox359.Leave, TextBox360.Leave, TextBox381.Leave, _
        TextBox382.Leave, TextBox383.Leave, TextBox384.Leave, TextBox385.Leave, TextBox386.Leave, TextBox387.Leave, _
        TextBox388.Leave, TextBox389.Leave, TextBox390.Leave, TextBox391.Leave, TextBox392.Leave, TextBox393.Leave, _
        TextBox394.Leave, TextBox395.Leave, TextBox396.Leave, TextBox397.Leave, TextBox398.Leave, TextBox399.Leave, _
        TextBox400.Leave, TextBox322.Leave, TextBox323.Leave, TextBox324.Leave, TextBox325.Leave, TextBox326.Leave, _
        TextBox327.Leave, TextBox328.Leave, TextBox329.Leave, TextBox330.Leave, TextBox331.Leave, TextBox332.Leave, _
        TextBox333.Leave, TextBox334.Leave, TextBox335.Leave, TextBox336.Leave, TextBox337.Leave, TextBox338.Leave, _
        TextBox339.Leave, TextBox340.Leave, TextBox321.Leave
        If InvMode = 0 Or IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "C" Or IvTopRec0.Stat0 = "D" Then
            Exit Sub
        Else
            Row = sender.tag 'decide what box we are in
            ' The typed value is written to ivlist0 before it is checked, so a value rejected
            ' below remains in CurrQtyRecv0 while focus returns to the box.
            ivlist0(Row).CurrQtyRecv0 = Trim(recvbox(Row).Text).PadRight(6) 'put the qty received to the ivlist table
            ' Rejects a receipt larger than what is still outstanding: ordered 10 with 4 already
            ' received allows up to 6, so typing 7 shows the message.
            If Val(recvbox(Row).Text) > Val(ivlist0(Row).Qty0) - Val(ivlist0(Row).TotQtyRecv0) Then 'see if there was more received than ordered
                MsgBox("You have more Items than Ordered" & vbCr & "To except you must increase the quantity!", MsgBoxStyle.Critical, "To Many Supplied")
                ' Select() puts focus back in this box so the user must correct the value before
                ' moving on.
                recvbox(Row).Select()
            ElseIf Val(recvbox(Row).Text) < 0 And Val(ivlist0(Row).Qty0) > 0 Then
                MsgBox("You can not have less than 0", MsgBoxStyle.Critical, "Less Than Zero")
                recvbox(Row).Select()
            Else

                ' After a valid entry the box shows the cumulative total: 3 received now plus 4
                ' before displays "7"; when both are zero it shows the trimmed current value
                ' instead.
                If Val(ivlist0(Row).CurrQtyRecv0) + Val(ivlist0(Row).TotQtyRecv0) <> 0 Then
                    recvbox(Row).Text = (Val(ivlist0(Row).CurrQtyRecv0) + Val(ivlist0(Row).TotQtyRecv0)).ToString()
                Else
                    recvbox(Row).Text = Trim(ivlist0(Row).CurrQtyRecv0)
                End If
                ' Recomputes the row's line from the stored quantities, as the quantity column
                ' does.
                calcBotLine(Row)

            End If
        End If
    End Sub

    Private Sub WordRapCk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WordRapCk.CheckedChanged
        ' The setting is stored as the string "1" or "0" in CompSetup0 and written straight away,
        ' so it persists without a separate save.
        If WordRapCk.Checked = True Then 'change the wordrap setting
            CompSetup0.wordRAP0 = "1"
        Else
            CompSetup0.wordRAP0 = "0"
        End If
        ' Writes the setup record (compsetupln) to a file whose name includes the computer
        ' variable, giving one setup file per computer.
        saveone("OrdSetup" & computer & ".fil", 0, 1, 7, compsetupln) 'save the wordrap change
    End Sub

    ''' <summary>
    ''' The help text comes from the checkbox's own Tag, shown both on hover and on gaining focus.
    ''' </summary>
    Private Sub WordRapCk_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WordRapCk.MouseEnter, WordRapCk.Enter
        helpbox.Text = sender.tag
    End Sub


    Private Sub StaffBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles StaffBox.Leave
        ' Any value outside 1 to 50, including blank or non-numeric text (Val gives 0), resets to
        ' "01", so the User0 lookup below always gets an index from 1 to 50.
        If Val(StaffBox.Text) > 50 Or Val(StaffBox.Text) < 1 Then StaffBox.Text = "01" : 'set number between 1 and 50 only
        ' The label shows the trimmed username stored in User0 at the staff number.
        salespL.Text = "Staff = " & Trim(User0(Val(StaffBox.Text)).username0) : 'set the text box to a saleperson if valid
    End Sub

    Private Sub DeliveryCk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeliveryCk.CheckedChanged
        ' checkstop is a one-shot flag: code that sets these checkboxes itself sets it to 1, and
        ' the next CheckedChanged only clears it instead of overwriting the address boxes; it is
        ' shared with MainAddCk and OrdCk.
        If checkstop = 1 Then 'boxes set elsewhere in program
            checkstop = 0
        Else
            ' Only checking copies the delivery address in; unchecking leaves the address boxes as
            ' they are.
            If DeliveryCk.Checked = True Then 'set the address boxes to the delivery address
                addBox.Text = Trim(IvTopRec0.Dadd0)
                CityBox.Text = Trim(IvTopRec0.Dcity0)
                PostBox.Text = Trim(IvTopRec0.Dpost0)
            End If
        End If
    End Sub

    Private Sub MainAddCk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainAddCk.CheckedChanged
        If checkstop = 1 Then 'boxes set elsewhere in program
            checkstop = 0
        Else

            ' Copies the main address fields of IvTopRec0 into the shared address boxes;
            ' unchecking changes nothing.
            If MainAddCk.Checked = True Then 'set the address box to the main address
                addBox.Text = Trim(IvTopRec0.add0)
                CityBox.Text = Trim(IvTopRec0.city0)
                PostBox.Text = Trim(IvTopRec0.post0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler gives every header box the same keyboard navigation.
    ''' </summary>
    Private Sub namebox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
        namebox.KeyDown, MobBox.KeyDown, PostBox.KeyDown, StaffBox.KeyDown, CrDateBox.KeyDown, AgeBox.KeyDown, YearBox.KeyDown, MonBox.KeyDown, DayBox.KeyDown, contactBox.KeyDown, CodeBox.KeyDown, FaxBox.KeyDown, OrdBox.KeyDown, SpareBox.KeyDown, PhBox.KeyDown, firstBox.KeyDown, STaxBox.KeyDown, TermBox.KeyDown, jobBox.KeyDown, addBox.KeyDown, CityBox.KeyDown
        ' KeyData equals Keys.Enter only with no modifier held, so Shift+Enter is not caught;
        ' SelectNextControl moves forward through tab stops, into nested containers, wrapping at
        ' the end.
        If (e.KeyData = Keys.Enter) Or (e.KeyData = Keys.Down) Then 'the down and enter button will enter box to the right
            ' SuppressKeyPress stops the Enter or Down key from also reaching the box that just
            ' lost focus.
            Me.SelectNextControl(sender, True, True, True, True) : e.SuppressKeyPress = True
        End If
        ' Keys.Next is the Page Down key.
        If e.KeyData = Keys.Next Then 'the page down simulates customer line item clicked on.
            e.SuppressKeyPress = True
            ' Calls the part column click handler directly with the first row's part box as
            ' sender, so it behaves as if row one's part cell had been clicked.
            partCol_MouseClick(TextBox1, Nothing)  'but the control array makes it a little tricks
        End If
        If e.KeyData = Keys.Up Then 'these are just navigate accross control panel
            ' Same navigation as Enter/Down but backwards through the tab order.
            Me.SelectNextControl(sender, False, True, True, True)
            e.SuppressKeyPress = True
        End If

    End Sub

    ''' <summary>
    ''' Any text other than "M" in either case becomes "D", including blank; a lowercase "m" passes
    ''' the test and is left as typed.
    ''' </summary>
    Private Sub AgeBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles AgeBox.Leave
        'only allows either D or M into the aged box with no wildcards meaning only can vary maintype from orders
        If UCase(AgeBox.Text) <> "M" Then AgeBox.Text = "D"

    End Sub

    Private Sub TermBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TermBox.Leave
        ' Blank or non-numeric text counts as 0 and becomes "5"; e.g. "3" becomes "05" after the
        ' format below, while 100 or more keeps three or more digits.
        If Val(TermBox.Text) < 5 Then TermBox.Text = "5" 'the term on an order is at least 5 days
        TermBox.Text = Format(Val(TermBox.Text), "00")     'ensures the box is alway 2 characters
    End Sub

    Private Sub CrDateBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CrDateBox.Enter
        If namebox.ReadOnly = True Then Exit Sub 'if boxes can not be edited no mesaage
        ' The warning appears only when the order status is P, N, H or L and AllSetup0.gstaccrual0
        ' is 1; read-only forms skip it entirely via the check above.
        If InStr("PNHL", IvTopRec0.Stat0) > 0 And Val(AllSetup0.gstaccrual0) = 1 Then 'warning if trying to change the date is regrds
            'gst.pst is accrual basis
            If MsgBox("The Order date Should not be changed If using Accrual GST! " & Chr(13) & " This may change your GST Tax Form amounts!" & Chr(13) & "If need be it can only be changed to the Order date" & Chr(13) & "Press Yes To change", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "DANGER DATE CHANGE") = MsgBoxResult.No Then Exit Sub
        End If

    End Sub

    Private Sub DayBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DayBox.Leave
        ' Pads to two digits first, e.g. "7" becomes "07"; only a zero or blank day is replaced by
        ' dateday0, other values are not range-checked here.
        DayBox.Text = Format(Val(DayBox.Text), "00")
        If Val(DayBox.Text) = 0 Then DayBox.Text = dateday0

    End Sub

    Private Sub MonBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MonBox.Leave
        ' A month outside 1 to 12, including blank, is replaced by datemonth0 after padding to two
        ' digits.
        MonBox.Text = Format(Val(MonBox.Text), "00")
        If Val(MonBox.Text) < 1 Or Val(MonBox.Text) > 12 Then MonBox.Text = datemonth0

    End Sub

    Private Sub YearBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles YearBox.Leave
        ' A short entry such as "25" formats to "0025", falls below 2005 and is replaced by
        ' dateyear0.
        YearBox.Text = Format(Val(YearBox.Text), "0000")
        If Val(YearBox.Text) < 2005 Then YearBox.Text = dateyear0

    End Sub

    Private Sub invBotPanel_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles invBotPanel.MouseClick
        ' Every click beeps; orders with status P, D or C only get the refusal message, and
        ' otherwise a view-mode form (InvMode 0) is switched to editing through editBut_Click.
        Beep()
        If IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "D" Or IvTopRec0.Stat0 = "C" Then
            MsgBox("Parts on Filled Orders or Credited Returns can not be changed." & vbCr & "To Edit, change Order Status to Not Paid", MsgBoxStyle.Critical, "Edit Order Bottom")
        Else
            If InvMode = 0 Then
                editBut_Click(sender, e)
            End If
        End If

    End Sub

    Private Sub ordTopForm_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseClick
        Beep()
        ' Clicking the form background in view mode switches it to editing; in edit mode it only
        ' beeps.
        If InvMode = 0 Then
            editBut_Click(sender, e)

        End If
    End Sub

    Private Sub viewTotBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles viewTotBut.Click
        ' Only ViewButPanel is shrunk here; ReturnBut_Click restores both panels to 306.
        ViewButPanel.Height = 48   'make the panel that holds the Total buat really thin  so only display buttons
        ReturnBut.Visible = True 'turn on the return butt 
        ReturnBut.FlatAppearance.BorderColor = RGB(193, 153, 98) 'settting the colors
        ReturnBut.FlatAppearance.MouseDownBackColor = RGB(193, 153, 98)
    End Sub

    Private Sub ReturnBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnBut.Click
        ' Restores both panels, so it also undoes any other change to EditButPanel's height.
        EditButPanel.Height = 306    'reset everything back to default
        ViewButPanel.Height = 306
        ReturnBut.Visible = False
    End Sub

    Private Sub SaveBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBut.Click
        ' viewBut_Click runs before newinvtag is cleared, so that handler still sees the flag's
        ' previous value.
        viewBut_Click(sender, e)
        newinvtag = 0
    End Sub

    Private Sub texitbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles texitbut.Click
        ' Runs the same steps as SaveBut_Click and then closes through FormExitBut_Click, so
        ' leaving this way always passes through viewBut_Click first.
        viewBut_Click(sender, e)
        newinvtag = 0
        FormExitBut_Click(sender, e)
    End Sub

    Private Sub SavefindsetBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavefindsetBut.Click

        'used to turn over CheckBox to to the live data
        If partnumCk.Checked Then
            ' Each of the eleven checkboxes below maps to one CompSetup0 field as "1" for checked
            ' and "0" for unchecked; collateCk sets DontCollate0, so checking it turns collating
            ' off.
            CompSetup0.findpartnum0 = "1"
        Else
            CompSetup0.findpartnum0 = "0"
        End If
        If descripCk.Checked Then
            CompSetup0.findpartdes0 = "1"
        Else
            CompSetup0.findpartdes0 = "0"
        End If
        If catalogCk.Checked Then
            CompSetup0.findpartcatalog0 = "1"
        Else
            CompSetup0.findpartcatalog0 = "0"
        End If
        If groupCk.Checked Then
            CompSetup0.findpartgroup0 = "1"
        Else
            CompSetup0.findpartgroup0 = "0"
        End If
        If noteCk.Checked Then
            CompSetup0.findpartnote0 = "1"
        Else
            CompSetup0.findpartnote0 = "0"
        End If
        If scanbackCk.Checked Then
            CompSetup0.ReselectScan0 = "1"
        Else
            CompSetup0.ReselectScan0 = "0"
        End If
        If listfullCk.Checked Then
            CompSetup0.OstockListFull0 = "1"
        Else
            CompSetup0.OstockListFull0 = "0"
        End If
        If hotkeyCk.Checked Then
            CompSetup0.hotkeyshow0 = "1"
        Else
            CompSetup0.hotkeyshow0 = "0"
        End If
        If collateCk.Checked Then
            CompSetup0.DontCollate0 = "1"
        Else
            CompSetup0.DontCollate0 = "0"
        End If
        If askQutCk.Checked Then
            CompSetup0.OAskQut0 = "1"
        Else
            CompSetup0.OAskQut0 = "0"
        End If
        If AskPriceCk.Checked Then
            CompSetup0.OAskPrice0 = "1"
        Else
            CompSetup0.OAskPrice0 = "0"
        End If

        ' Persists all the copied settings in one write to the per-computer setup file.
        saveone("OrdSetup" & computer & ".fil", 0, 1, 7, compsetupln)

        ' Returns focus to the scan box after saving.
        ScanBox.Select()

    End Sub

    Private Sub wrapBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrapBut.Click
        'does the same thing as the wordrap checkbox
        If WordRapCk.Checked Then
            ' Changing Checked here also raises WordRapCk_CheckedChanged, which sets the same
            ' wordRAP0 value and saves too, so the setup file is written twice per click.
            WordRapCk.Checked = False 'change the wordrap setting
            CompSetup0.wordRAP0 = "0"
        Else
            WordRapCk.Checked = True 'change the wordrap setting
            CompSetup0.wordRAP0 = "1"
        End If
        saveone("OrdSetup" & computer & ".fil", 0, 1, 7, compsetupln) 'save the word rap change
    End Sub

    Private Sub InvDnBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvDnBut.Click
        ' Closes the notes panel before loading another order.
        If Notepanel.Visible Then noteexitBut_Click(Nothing, Nothing) 'if notes open then we need to close them first
        ' invreturn 3 marks this load as a refresh of the order view.
        invreturn = 3               'means this time it is a inv refresh way
        'just steps to the previous order number in order to view it
        If InvNumber > 1 Then
            InvNumber -= 1
        Else
            Beep()
        End If

        ' loadOrder reads the order into memory and fillOrderBoxs then copies it into the form's
        ' boxes; this order is needed.
        loadOrder(Pre, InvNumber) 'setup the boxes
        fillOrderBoxs()
    End Sub

    Private Sub InvUpBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvUpBut.Click
        If Notepanel.Visible Then noteexitBut_Click(Nothing, Nothing)
        invreturn = 3
        'just steps to the next order number in order to view it
        loadone(Pre & "OrdTop.iv4", InvEndi, 1, 0, IvTopLn) 'get the end order so we can not go any higher
        ' At the last order the number stays put with a beep, and the same order is reloaded.
        If InvNumber < InvEndi Then InvNumber += 1 Else Beep()

        loadOrder(Pre, InvNumber) 'setup the boxes
        fillOrderBoxs()

    End Sub

    Private Sub loadStockbookBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loadStockbookBut.Click
        ' Clears FILENAME before starting the stock program, then switches this form to editing.
        FILENAME = " "
        loadprogram("Stock.exe") 'opens the stock book
        editBut_Click(sender, e)
    End Sub

    Private Sub ExitStockBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitStockBut.Click
        ' Only switches this form back to editing through editBut_Click.
        editBut_Click(sender, e)  'returns back to this type of invoice
    End Sub

    Private Sub NewBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewBut.Click
        If Notepanel.Visible Then noteexitBut_Click(Nothing, Nothing)
        ' subfind 0 and custlisttype 1 select the company list in custForm, which is shown while
        ' this form hides.
        subfind = 0                       'set to the company list
        custlisttype = 1
        custForm.Show()
        Me.Hide()


    End Sub

    Private Sub reloadBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles reloadBut.Click
        ' Clears FILENAME, then reloads the current order through stockBut_Click.
        FILENAME = " "
        stockBut_Click(sender, e) 'just reload the current invoice
    End Sub

    Private Sub OrdCk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrdCk.CheckedChanged
        ' Only checking the box acts; unchecking does nothing here.
        If OrdCk.Checked Then
            ' A programmatic change (checkstop 1) or an order already at "N" only refreshes the
            ' status boxes through resetstats.
            If checkstop = 1 Or IvTopRec0.Stat0 = "N" Then
                resetstats() : Exit Sub
            ElseIf IvTopRec0.Stat0 = "C" Then
                resetstats()
                MsgBox("Credited Returns can only be changed to [Return Action] then changed to [Order].", MsgBoxStyle.Critical, "Change Order")
                resetstats()
                Exit Sub
            End If

            ' When pinSetup0.pinChange0 is non-zero a PIN is required; password 12 is set before
            ' the dialog and a value of 0 afterwards means it was not accepted, cancelling the
            ' change.
            If Val(Trim(pinSetup0.pinChange0)) <> 0 Then
                PasswordForm.Label2.Text = "GarroNex Change Pin"
                password = 12 : PasswordForm.ShowDialog() : BringToFront()
                If password = 0 Then resetstats() : Exit Sub
            End If
            ' Runs AdjustStockAndSales on all 80 lines with the old status and last argument 0
            ' before the status changes.
            For I = 1 To 80
                AdjustStockAndSales(ivlist0(I), IvTopRec0.Stat0, 0, 0, 0)
            Next I

            ' A "D" order goes straight to "N" without the second adjustment loop and keeps its
            ' dates and received quantities.
            If IvTopRec0.Stat0 = "D" Then
                'changing fill to not paid prior status must be a fill with tax forms
                IvTopRec0.Stat0 = "N"
                resetstats()
                fillOrderBoxs()
                Exit Sub
            ElseIf IvTopRec0.Stat0 = "P" Then
                ' A "P" order clears every line's received quantities, records the cleared line in
                ' IvListOrig0, then falls through to the status change below.
                For I = 1 To 80
                    ivlist0(I).TotQtyRecv0 = " " : ivlist0(I).CurrQtyRecv0 = " " : IvListOrig0(I) = ivlist0(I)
                Next I
            Else
                ' Other statuses (neither N, C, D nor P) take the order date from the current date
                ' values; the credit date is also reset only when accrual GST is on.
                IvTopRec0.IDay0 = dateday0 : IvTopRec0.IMonth0 = datemonth0 : IvTopRec0.IYear0 = dateyear0
                If Val(AllSetup0.gstaccrual0) = 1 Then IvTopRec0.crdate0 = dateyear0 & datemonth0 & dateday0
                DayBox.Text = Trim(IvTopRec0.IDay0) : MonBox.Text = Trim(IvTopRec0.IMonth0) : YearBox.Text = Trim(IvTopRec0.IYear0)
                ' crdate0 is stored as year, month, day (characters 1-4, 5-6, 7-8) and shown as
                ' day-month-year.
                CrDateBox.Text = Mid(Trim(IvTopRec0.crdate0), 7, 2) & "-" & Mid(Trim(IvTopRec0.crdate0), 5, 2) & "-" & Mid(Trim(IvTopRec0.crdate0), 1, 4)


                ' Clears the printed and emailed marks along with every line's received
                ' quantities.
                YesPrintedCk.Checked = False : YesEmailedCk.Checked = False
                For I = 1 To 80
                    ivlist0(I).TotQtyRecv0 = " " : ivlist0(I).CurrQtyRecv0 = " " : IvListOrig0(I) = ivlist0(I)
                Next I
                IvTopRec0.Stat0 = "N"
                For I = 1 To 80
                    ' After the status becomes "N", AdjustStockAndSales runs again on all 80 lines
                    ' with last argument 1.
                    AdjustStockAndSales(ivlist0(I), IvTopRec0.Stat0, 0, 0, 1)
                Next I
                resetstats()
                fillOrderBoxs()
                Exit Sub
            End If
            ' Reached only from the "P" branch; it sets "N" and applies the same second adjustment
            ' pass as the other branch.
            IvTopRec0.Stat0 = "N"
            For I = 1 To 80
                AdjustStockAndSales(ivlist0(I), IvTopRec0.Stat0, 0, 0, 1)
            Next I
            resetstats()
            fillOrderBoxs()
            Exit Sub
        End If

    End Sub

End Class
