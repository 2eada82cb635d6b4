' Handles the part lookup box on the order form, which runs in one of three modes: Find, Refind or
' Scan. In Find mode, OkScanBut_Click filters the full part0 array into parttemp0 and sets
' temparayENDI to the match count. In Refind mode it filters parttemp0 again, in place. In Scan
' mode it checks the box against the focused list row before calling AddPartToInv. The mode comes
' from ScanBox_TextChanged, the key handler or the mode checkboxes, and turning Find on reloads
' the list through loadAllParts. Selecting a row in Scan mode copies its part number into the box,
' so the next OK click confirms that row.
Imports Order.ordModule

Partial Public Class ordTopForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the branch for whichever mode is checked, testing Find, then Refind, then Scan. Each
    ''' branch ends with a jump to End157, so at most one branch runs per click.
    ''' </summary>
    Private Sub OkScanBut_Click(ByVal sender As System.Object, _
                                                ByVal e As System.EventArgs) Handles OkScanBut.Click

        Timer1.Enabled = False

        If FindCk.Checked = True Then
            ' This warning does not stop the search. With no field option on, the search text is a
            ' single space, so only an empty box matches anything, and then it matches every part.
            If (partnumCk.Checked = False And descripCk.Checked = False And catalogCk.Checked = False And groupCk.Checked = False And noteCk.Checked = False) Then
                MsgBox("No find option have been setup.", MsgBoxStyle.Question, "Check Setups")
            End If
            ' The array gets 500 spare slots beyond partarayENDI, so every possible match fits.
            ' Slot 0 is never used because all loops start at 1.
            ReDim parttemp0(partarayENDI + 500)
            temparayENDI = 0
            ' An empty box becomes " ". Every search text starts with a space, so InStr always
            ' finds it and an empty search lists every part that passes the filters.
            finddata = UCase(Trim(ScanBox.Text))
            If finddata = "" Then
                finddata = " "

            End If

            For I = 1 To partarayENDI
                ' With the back-order option on, a part is skipped if it has no back order. It is
                ' also skipped if its available amount, stock - backorder + on order, is above its
                ' reorder level. Example: stock 5, back order 3, on order 2 gives 4, which is
                ' skipped when the reorder level is 3 and kept when it is 4.
                If BkOrderOpt.Checked = True And Val(part0(I).backord0) = 0 Then GoTo Next157
                If BkOrderOpt.Checked = True Then
                    Dim tmpstock As Decimal
                    ' Negative stock counts as zero only when minstk0 is "1". Otherwise stock of
                    ' -2 lowers the available figure by 2.
                    If Val(part0(I).Stock0) < 0 And part0(I).minstk0 = "1" Then
                        tmpstock = 0
                    Else
                        tmpstock = Val(part0(I).Stock0)
                    End If
                    If tmpstock - Val(part0(I).backord0) + Val(part0(I).OnOrder0) > Val(part0(I).ReOrderAt0) Then GoTo Next157
                End If
                If TSuppCk.Checked = True Then
                    ' Both supplier numbers go through Val, so "0012" and "12" match.
                    If Val(part0(I).SuppAct0) <> Val(IvTopRec0.Actnum0) Then
                        GoTo Next157
                    End If
                End If
                If ReOderOpt.Checked = True Then
                    ' Parts not flagged "Y" in AddValInStock0 are left out of the reorder search
                    ' unless setup nonStockList0 is "1".
                    If part0(I).AddValInStock0 <> "Y" And AllSetup0.nonStockList0 <> "1" Then GoTo Next157
                    Dim tmpstock As Decimal
                    If Val(part0(I).Stock0) < 0 And part0(I).minstk0 = "1" Then
                        tmpstock = 0
                    Else
                        tmpstock = Val(part0(I).Stock0)
                    End If
                    If Val(part0(I).NormHeld0) = 0 And AllSetup0.notheldList0 <> "1" And Val(part0(I).backord0) = 0 Then GoTo Next157
                    ' The same tests as loadAllParts, so Find lists what the reorder list shows.
                    If tmpstock - Val(part0(I).backord0) + Val(part0(I).OnOrder0) = 0 And Val(part0(I).NormHeld0) = 0 Then GoTo Next157
                    ' Skips parts with nothing to order. Example: held 10 + back order 0 - on
                    ' order 4 - stock 6 = 0.
                    If Val(part0(I).NormHeld0) + Val(part0(I).backord0) - Val(part0(I).OnOrder0) - tmpstock = 0 Then GoTo Next157
                    If tmpstock - Val(part0(I).backord0) + Val(part0(I).OnOrder0) > Val(part0(I).ReOrderAt0) Then GoTo Next157
                End If
                ' Parts with a blank part number are never listed.
                If Trim(part0(I).partnum0) <> "" Then
                    ' The chosen fields are joined with no separator after a leading space. A
                    ' match can therefore span two fields: part number "AB" plus description "CD"
                    ' gives " ABCD", which matches a search for "BC".
                    Dim tmpstring As String = " "
                    If partnumCk.Checked Then
                        tmpstring = tmpstring & Trim(part0(I).partnum0)
                    End If
                    If descripCk.Checked Then
                        tmpstring = tmpstring & Trim(part0(I).partname0)
                    End If
                    If catalogCk.Checked Then
                        tmpstring = tmpstring & Trim(part0(I).catalogNum0)
                    End If
                    If groupCk.Checked Then
                        tmpstring = tmpstring & Trim(part0(I).groupNam0)
                    End If
                    If noteCk.Checked Then
                        tmpstring = tmpstring & Trim(part0(I).partnote0)
                    End If

                    ' finddata is already upper case and the joined text is upper-cased here, so
                    ' the match ignores case.
                    If InStr(UCase(tmpstring), finddata) > 0 Then

                        temparayENDI = temparayENDI + 1
                        parttemp0(temparayENDI) = part0(I)
                    End If
                End If
Next157:

            Next I
            ' When listfullCk is on and there are more than six matches, the list is enlarged
            ' before it is redrawn.
            If listfullCk.Checked = True And temparayENDI > 6 Then
                ListSizeLgBut_Click(Nothing, Nothing)
            End If

            resetStocklist()
            GoTo End157
        End If


        ' Refind applies the same filters and text test to the previous result instead of to
        ' part0. Options changed since the last Find therefore narrow that result further.
        If RefindCK.Checked = True Then


            If (partnumCk.Checked = False And descripCk.Checked = False And catalogCk.Checked = False And groupCk.Checked = False And noteCk.Checked = False) Then
                MsgBox("No find option have been setup.", MsgBoxStyle.Question, "Check Setups")
            End If


            ' The old count is kept because matches are packed into the same array they are read
            ' from. The write index never passes the read index I, so unread entries are not
            ' overwritten. Example: with entries 1 to 5 and matches at 2 and 4, the matches end up
            ' in slots 1 and 2.
            Dim tpartarayENDI As Integer = temparayENDI
            temparayENDI = 0
            finddata = UCase(Trim(ScanBox.Text))
            If finddata = "" Then
                finddata = " "

            End If

            For I = 1 To tpartarayENDI

                If BkOrderOpt.Checked = True And Val(parttemp0(I).backord0) = 0 Then GoTo Next154
                If BkOrderOpt.Checked = True Then
                    Dim tmpstock As Decimal
                    If Val(parttemp0(I).Stock0) < 0 And parttemp0(I).minstk0 = "1" Then
                        tmpstock = 0
                    Else
                        tmpstock = Val(parttemp0(I).Stock0)
                    End If
                    If tmpstock - Val(parttemp0(I).backord0) + Val(parttemp0(I).OnOrder0) > Val(parttemp0(I).ReOrderAt0) Then GoTo Next154
                End If

                If TSuppCk.Checked = True Then
                    If Val(parttemp0(I).SuppAct0) <> Val(IvTopRec0.Actnum0) Then
                        GoTo Next154
                    End If

                End If

                If ReOderOpt.Checked = True Then
                    If parttemp0(I).AddValInStock0 <> "Y" And AllSetup0.nonStockList0 <> "1" Then GoTo Next154

                    Dim tmpstock As Decimal
                    If Val(parttemp0(I).Stock0) < 0 And parttemp0(I).minstk0 = "1" Then
                        tmpstock = 0
                    Else
                        tmpstock = Val(parttemp0(I).Stock0)
                    End If
                    If Val(parttemp0(I).NormHeld0) = 0 And AllSetup0.notheldList0 <> "1" And Val(parttemp0(I).backord0) = 0 Then GoTo Next154
                    If tmpstock - Val(parttemp0(I).backord0) + Val(parttemp0(I).OnOrder0) = 0 And Val(parttemp0(I).NormHeld0) = 0 Then GoTo Next154
                    If Val(parttemp0(I).NormHeld0) + Val(parttemp0(I).backord0) - Val(parttemp0(I).OnOrder0) - tmpstock = 0 Then GoTo Next154
                    If tmpstock - Val(parttemp0(I).backord0) + Val(parttemp0(I).OnOrder0) > Val(parttemp0(I).ReOrderAt0) Then GoTo Next154

                End If
                If Trim(parttemp0(I).partnum0) <> "" Then

                    Dim tmpstring As String = " "
                    If partnumCk.Checked Then
                        tmpstring = tmpstring & Trim(parttemp0(I).partnum0)
                    End If
                    If descripCk.Checked Then
                        tmpstring = tmpstring & Trim(parttemp0(I).partname0)
                    End If
                    If catalogCk.Checked Then
                        tmpstring = tmpstring & Trim(parttemp0(I).catalogNum0)
                    End If
                    If groupCk.Checked Then
                        tmpstring = tmpstring & Trim(parttemp0(I).groupNam0)
                    End If

                    If noteCk.Checked Then
                        tmpstring = tmpstring & Trim(parttemp0(I).partnote0)
                    End If
                    If InStr(UCase(tmpstring), finddata) > 0 Then

                        temparayENDI = temparayENDI + 1
                        parttemp0(temparayENDI) = parttemp0(I)
                    End If
                End If
Next154:
            Next I
            If listfullCk.Checked = True And temparayENDI > 6 Then
                ListSizeLgBut_Click(Nothing, Nothing)
            End If

            resetStocklist()
            GoTo End157
        End If

        ' From here on, a runtime error skips the failing statement. For example, if no row is
        ' focused, the FocusedItem read fails and plistindex keeps its earlier value.
        On Error Resume Next

        If ScanCk.Checked = True Then

            ' List rows are counted from 0 and parttemp0 from 1, so row 0 is parttemp0(1).
            plistindex = PartsList.FocusedItem.Index

            plistnum = plistindex + 1


            partrecnum = Val(parttemp0(plistnum).recordNum0)
            ' A scan is accepted only when the box, trimmed and upper-cased, equals the focused
            ' row's part number.
            If UCase(Trim(ScanBox.Text)) = UCase(Trim(parttemp0(plistnum).partnum0)) Then
                ' When the part name starts with "%", up to 29 characters after it are used as
                ' another part number. reScan looks that number up in part0 and replaces
                ' partrecnum, and the box is then cleared.
                If Mid(parttemp0(plistnum).partname0, 1, 1) = "%" Then
                    ScanBox.Text = UCase(Trim(Mid(parttemp0(plistnum).partname0, 2, 29)))
                    reScan()
                    ScanBox.Text = ""
                End If

                ' A record number of 0 adds nothing and only gives the not-found sound and a beep.
                ' This happens when reScan found no part, or when the row's record number reads as
                ' 0.
                If partrecnum = 0 Then
                    ' The wave file plays unless company setup Osoundoff0 is "1". The beep sounds
                    ' either way.
                    If CompSetup0.Osoundoff0 <> "1" Then
                        Dim soundScan As New System.Media.SoundPlayer("POSnot.WAV")
                        soundScan.Play()
                    End If
                    Beep()
                    GoTo End157
                End If


                Timer1.Enabled = False
                ' Adds the part whose record number is in partrecnum, set above or by reScan.
                AddPartToInv()
                ScanBox.SelectAll()
            Else
                ' On a mismatch, the first row is focused and the box text is selected, so the
                ' next scan replaces it.
                If CompSetup0.Osoundoff0 <> "1" Then
                    Dim soundScan As New System.Media.SoundPlayer("POSnot.WAV")
                    soundScan.Play()
                End If
                PartsList.Items(0).Focused = True
                PartsList.Items(0).Selected = True

                ScanBox.Focus()
                ScanBox.SelectAll()
            End If
            GoTo End157
        End If


End157:

    End Sub

    ''' <summary>
    ''' Searches part0 in order for a trimmed, case-insensitive exact part number. The first hit
    ''' sets partrecnum, and partrecnum stays 0 when nothing matches.
    ''' </summary>
    Private Sub reScan()

        keysfind = ScanBox.Text

        partrecnum = 0
        For I = 1 To partarayENDI
            If UCase(Trim(part0(I).partnum0)) = UCase(keysfind) Then

                partrecnum = Val(part0(I).recordNum0)
                Exit Sub

            End If

        Next I


    End Sub


    ''' <summary>
    ''' Clicking the box clears keysfind and typedIn.
    ''' </summary>
    Private Sub ScanBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScanBox.Click

        keysfind = ""
        typedIn = ""
    End Sub


    ''' <summary>
    ''' A click on any of the three mode checkboxes puts focus back in the box with its text
    ''' selected, ready for new input.
    ''' </summary>
    Private Sub ScanCk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScanCk.Click, FindCk.Click, RefindCK.Click
        ScanBox.Focus()
        ScanBox.SelectAll()
        keysfind = ""
        typedIn = ""
    End Sub

    ''' <summary>
    ''' The keys handled depend on InvMode: 2 for the stock list, 1 and 0 for other screens. Each
    ''' handled key calls the matching button handler, suppresses the key press and exits. F1 opens
    ''' help in any mode and does not exit, so the mode tests still run.
    ''' </summary>
    Private Sub ordTopForm_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown


        If e.KeyData = Keys.F1 Then
            loadhelp("ortop.htm")
        End If


        If InvMode = 2 Then
            ' Shift+= also reports KeyCode Oemplus, so this test must stay ahead of the plain
            ' Oemplus test below. Otherwise Shift+= would start Find instead of Refind.
            If e.KeyCode = Keys.Add Or (e.Shift = True And e.KeyCode = Keys.Oemplus) Then
                RefindCK.Checked = True
                e.SuppressKeyPress = True
                ScanBox.Select()
                ScanBox.SelectAll()
                Exit Sub
            End If


            ' The plain "=" key starts a new Find.
            If e.KeyCode = Keys.Oemplus Then
                FindCk.Checked = True
                e.SuppressKeyPress = True
                ScanBox.Select()
                ScanBox.SelectAll()
                Exit Sub
            End If


            ' F7 does the same in every mode and passes TextBox1 as the sender.
            If e.KeyData = Keys.F7 Then
                e.SuppressKeyPress = True
                partCol_MouseClick(TextBox1, Nothing)
                Exit Sub
            End If


            If e.KeyData = Keys.F6 Then
                ScanCk.Checked = True
                e.SuppressKeyPress = True

                ScanBox.Select()
                ScanBox.SelectAll()
                Exit Sub
            End If


            If e.KeyData = Keys.F5 Then
                fileBox_Enter(sender, e)
                e.SuppressKeyPress = True
                Exit Sub
            End If


            If e.KeyData = Keys.F4 Then
                editBut_Click(sender, e)
                e.SuppressKeyPress = True
                Exit Sub
            End If


            If e.KeyData = Keys.F3 Then
                stockBut_Click(sender, e)
                e.SuppressKeyPress = True
                Exit Sub
            End If


            If e.KeyData = Keys.F2 Then
                viewBut_Click(sender, e)
                e.SuppressKeyPress = True
                Exit Sub
            End If


            ' KeyCode 40 is Down and 38 is Up, so Ctrl+Down enlarges the list and Ctrl+Up shrinks
            ' it.
            If e.Control = True And e.KeyCode = 40 Then
                ListSizeLgBut_Click(sender, e)
                e.SuppressKeyPress = True
                Exit Sub
            End If


            If e.Control = True And e.KeyCode = 38 Then
                ListSizeSmBut_Click(sender, e)
                e.SuppressKeyPress = True
                Exit Sub
            End If


            ' In this mode, Escape leaves the stock list instead of closing the form.
            If e.KeyData = Keys.Escape Then
                ExitStockBut_Click(sender, e)
                e.SuppressKeyPress = True
                Exit Sub
            End If

        End If


        ' In mode 1, Escape saves through SaveBut_Click.
        If InvMode = 1 Then

            If e.KeyData = Keys.Escape Then
                SaveBut_Click(sender, e)
                e.SuppressKeyPress = True
                Exit Sub
            End If

            If e.KeyData = Keys.F7 Then
                e.SuppressKeyPress = True
                partCol_MouseClick(TextBox1, Nothing)
                Exit Sub
            End If


            If e.KeyData = Keys.F3 Then
                stockBut_Click(sender, e)
                e.SuppressKeyPress = True
                Exit Sub
            End If


            If e.KeyData = Keys.F2 Then
                viewBut_Click(sender, e)
                e.SuppressKeyPress = True
                Exit Sub
            End If

        End If
        ' In mode 0, Escape closes the form and Ctrl+Right or Ctrl+Left step through the invoices.
        If InvMode = 0 Then

            If e.KeyData = Keys.F4 Then
                editBut_Click(sender, e)
                e.SuppressKeyPress = True
                Exit Sub
            End If


            If e.KeyData = Keys.F3 Then
                stockBut_Click(sender, e)
                e.SuppressKeyPress = True
                Exit Sub
            End If


            If e.KeyData = Keys.F7 Then
                e.SuppressKeyPress = True
                partCol_MouseClick(TextBox1, Nothing)
                Exit Sub
            End If

            If e.KeyData = Keys.Escape Then
                FormExitBut_Click(sender, e)
                e.SuppressKeyPress = True
                Exit Sub
            End If

            ' KeyCode 39 is Right and 37 is Left.
            If e.Control = True And e.KeyCode = 39 Then
                InvUpBut_Click(sender, e)
                e.SuppressKeyPress = True
                Exit Sub
            End If


            If e.Control = True And e.KeyCode = 37 Then
                InvDnBut_Click(sender, e)
                e.SuppressKeyPress = True
                Exit Sub
            End If


            If e.KeyData = Keys.PageUp Then
                ' AutoScrollPosition reads back as negative but is set with positive values. Page
                ' Up moves 420 pixels toward the top and stops at 0. Example: a reading of -1000
                ' is set to 580, and a reading of -300 goes to the top.
                If invBotPanel.AutoScrollPosition.Y > -420 Then
                    invBotPanel.AutoScrollPosition = New Point(0, 0)
                Else
                    invBotPanel.AutoScrollPosition = New Point(0, 0 - invBotPanel.AutoScrollPosition.Y - 420)
                End If

            End If

            If e.KeyData = Keys.PageDown Then
                ' Page Down moves 420 pixels further down. Once the position passes 840, it jumps
                ' to 1260. Example: a reading of -300 is set to 720, and a reading of -900 is set
                ' to 1260.
                If invBotPanel.AutoScrollPosition.Y < -840 Then
                    invBotPanel.AutoScrollPosition = New Point(0, 1260)
                Else
                    invBotPanel.AutoScrollPosition = New Point(0, 0 - invBotPanel.AutoScrollPosition.Y + 420)
                End If

            End If

        End If

    End Sub


    ''' <summary>
    ''' A leading "=", "+" or "#" switches to Find, Refind or Scan, and the character stays in the
    ''' box. Setting Checked when it is already true raises no CheckedChanged, so typing more
    ''' characters does not reload the list.
    ''' </summary>
    Private Sub ScanBox_TextChanged(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles ScanBox.TextChanged

        If Mid(Trim(ScanBox.Text), 1, 1) = "=" Then FindCk.Checked = True
        If Mid(Trim(ScanBox.Text), 1, 1) = "+" Then RefindCK.Checked = True
        If Mid(Trim(ScanBox.Text), 1, 1) = "#" Then ScanCk.Checked = True
    End Sub


    ''' <summary>
    ''' When Find turns on with no field option chosen, part number, description, catalog and group
    ''' are turned on, but not note. The button caption becomes "&amp;Search", which makes Alt+S its
    ''' shortcut. loadAllParts then refills the list so the next search starts from all parts.
    ''' </summary>
    Private Sub FindCk_CheckedChanged(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) Handles FindCk.CheckedChanged

        If FindCk.Checked = True Then
            If partnumCk.Checked = False And descripCk.Checked = False And catalogCk.Checked = False And groupCk.Checked = False And noteCk.Checked = False Then
                checkstop = 1
                partnumCk.Checked = True
                checkstop = 1
                descripCk.Checked = True
                checkstop = 1
                catalogCk.Checked = True
                groupCk.Checked = True

            End If

            OkScanBut.Text = "&Search"
            If listfullCk.Checked = True Then
                ListSizeLgBut_Click(Nothing, Nothing)
            End If

            loadAllParts()

        End If
    End Sub

    ''' <summary>
    ''' Works like the Find handler but does not reload, so the list still holds the result that the
    ''' next Refind will narrow.
    ''' </summary>
    Private Sub RefindCK_CheckedChanged(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) Handles RefindCK.CheckedChanged
        If RefindCK.Checked = True Then
            If partnumCk.Checked = False And descripCk.Checked = False And catalogCk.Checked = False And groupCk.Checked = False And noteCk.Checked = False Then
                checkstop = 1
                partnumCk.Checked = True
                checkstop = 1
                descripCk.Checked = True
                checkstop = 1
                catalogCk.Checked = True
                groupCk.Checked = True

            End If

            OkScanBut.Text = "&Search"
            If listfullCk.Checked = True Then
                ListSizeLgBut_Click(Nothing, Nothing)
            End If
        End If
    End Sub


    ''' <summary>
    ''' The enlarged height is 408 when the hot key panel is showing and 616 when it is hidden. Both
    ''' sizes put the find options panel at the same fixed spot.
    ''' </summary>
    Private Sub ListSizeLgBut_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles ListSizeLgBut.Click
        If HotKeyPanel.Visible = True Then
            StockPanel.Height = 408
        Else
            StockPanel.Height = 616
        End If
            FindOPTPanel.Top = 224
            FindOPTPanel.Left = 720


    End Sub


    ''' <summary>
    ''' Shrinks the list to 175 pixels. The find options panel goes to the same spot as for the
    ''' large size.
    ''' </summary>
    Private Sub ListSizeSmBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListSizeSmBut.Click
        StockPanel.Height = 175

        FindOPTPanel.Top = 224
        FindOPTPanel.Left = 720


    End Sub

    ''' <summary>
    ''' Acts only in Scan mode and only while the list itself holds focus, so selection changes made
    ''' while focus is elsewhere leave the box alone. The copied part number is not trimmed, which
    ''' does not matter because OkScanBut_Click trims both sides before comparing.
    ''' </summary>
    Private Sub PartsList_ItemSelectionChanged(ByVal sender As System.Object, _
                                ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles PartsList.ItemSelectionChanged

        If ScanCk.Checked = True Then
            If PartsList.ContainsFocus = True Then
                plistindex = PartsList.FocusedItem.Index

                plistnum = plistindex + 1


                partrecnum = Val(parttemp0(plistnum).recordNum0)
                ScanBox.Text = UCase(parttemp0(plistnum).partnum0)
            End If
        End If

    End Sub

End Class
