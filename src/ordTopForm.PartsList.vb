' Fills and drives a virtual-mode parts ListView on the order form. loadparts may reload the part
' file named in fileBox, then loadAllParts filters part0 into the 1-based working list parttemp0.
' resetStocklist sorts that list, reselects the record in partrecnum and sets VirtualListSize, so
' RetrieveVirtualItem builds rows on demand. Clicks, keys and scans move the selection and restart
' Timer1, whose tick reloads the chosen record and fills the stock labels. plistnum (1-based into
' parttemp0), plistindex (0-based list row) and partrecnum (record number) are kept in step
' throughout.
Imports System.Media
Partial Public Class ordTopForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Zero-based ListView row, set as plistnum - 1 wherever the selection is moved.
    ''' </summary>
    Private plistindex As Integer
    ''' <summary>
    ''' Set to 1 after a first failed type-ahead search, so a second miss in a row ends the key
    ''' press.
    ''' </summary>
    Private repeat As Integer
    ''' <summary>
    ''' Characters accepted by type-ahead in PartsList, echoed to ScanBox in scan mode.
    ''' </summary>
    Private typedIn As String
    '*****************************************************************************
    Public Sub loadparts() 'this is a general refresh with a new or same file name
        ' Errors are ignored here, so a failed load still falls through to loadAllParts with
        ' whatever part0 already holds.
        On Error Resume Next
        FileListBox.Visible = False
        Me.fileBox.Enabled = True
        Dim partFile As String
        ' An empty box keeps the current FILENAME and only rebuilds the list; a typed name reloads
        ' the file only when it differs from FILENAME after BCaseF.
        If Trim(fileBox.Text) = "" Then ' if no file name takes linkvar FILENAME as the file to open  
        Else                            ' ortherwise  accepts a keyed in file name                
            partFile = BCaseF(Trim(fileBox.Text))
            If FILENAME <> partFile Then
                FILENAME = BCaseF(partFile)
                Me.Cursor = Cursors.WaitCursor
                LOADpartFile(FILENAME & ".Pbf", partarayENDI, 416)
                Me.Cursor = Cursors.Default
            End If
        End If
        Call loadAllParts() 'load all parts to temp
    End Sub
    Public Sub loadAllParts()
        ' Room for 500 entries past partarayENDI; only indexes 1 to temparayENDI are filled and
        ' index 0 is unused.
        ReDim parttemp0(partarayENDI + 500)
        temparayENDI = 0
        Dim partstock As Decimal
        ' Each enabled filter below must pass in turn, and any failure jumps to skip1 so the part
        ' is left off the list.
        For I = 1 To partarayENDI  'put partrecords with no linkpartnum on the list

            ' In back-order mode a part must carry a non-zero back order to be listed.
            If BkOrderOpt.Checked = True And val(part0(I).backord0) = 0 Then GoTo skip1

            If BkOrderOpt.Checked = True Then 'shows re order records only and no held '02/12/12
                ' Negative stock with minstk0 = "1" counts as zero. Example: stock -3, back order
                ' 2, on order 1, reorder-at 0 gives 0 - 2 + 1 = -1, not above 0, so the part stays
                ' listed.
                If val(part0(I).Stock0) < 0 And part0(I).minstk0 = "1" Then partstock = 0 _
                Else partstock = val(part0(I).Stock0)
                If partstock - val(part0(I).backord0) + val(part0(I).OnOrder0) > val(part0(I).ReOrderAt0) Then GoTo skip1
            End If

            ' Supplier filter compares the part's SuppAct0 with the current header's Actnum0 as
            ' numbers.
            If TSuppCk.Checked = True And val(part0(I).SuppAct0) <> val(IvTopRec0.Actnum0) Then GoTo skip1

            If ReOderOpt.Checked = True Then
                ' Non-stock parts are listed only when the setup flag nonStockList0 is "1".
                If part0(I).AddValInStock0 <> "Y" And AllSetup0.nonStockList0 <> "1" Then GoTo skip1
                If val(part0(I).Stock0) < 0 And part0(I).minstk0 = "1" Then partstock = 0 _
                Else partstock = val(part0(I).Stock0)
                ' Parts with no held level are dropped unless the setup allows them or they have a
                ' back order.
                If val(part0(I).NormHeld0) = 0 And AllSetup0.notheldList0 <> "1" And val(part0(I).backord0) = 0 Then GoTo skip1
                If partstock - val(part0(I).backord0) + val(part0(I).OnOrder0) = 0 And val(part0(I).NormHeld0) = 0 Then GoTo skip1
                ' Drops parts whose need is exactly zero. Example: held 10, back order 0, on order
                ' 4, stock 6 gives 10 + 0 - 4 - 6 = 0, so it is skipped.
                If val(part0(I).NormHeld0) + val(part0(I).backord0) - val(part0(I).OnOrder0) - partstock = 0 Then GoTo skip1
                If partstock - val(part0(I).backord0) + val(part0(I).OnOrder0) > val(part0(I).ReOrderAt0) Then GoTo skip1
            End If
            ' Blank part numbers, ones starting with Chr(0) and the bare "[" entry are never
            ' listed, whatever filters are on.
            If Trim(part0(I).partnum0) <> "" And Mid(Trim(part0(I).partnum0), 1, 1) <> Chr(0) _
            And Trim(part0(I).partnum0) <> "[" Then
                temparayENDI = temparayENDI + 1
                parttemp0(temparayENDI) = part0(I)
            End If
skip1:
        Next I
        Call resetStocklist()
    End Sub
    ' build the display list
    Private Sub PartsList_RetrieveVirtualItem(ByVal sender As Object, ByVal e As System.Windows.Forms.RetrieveVirtualItemEventArgs) Handles PartsList.RetrieveVirtualItem
        ' Errors while building a row are ignored so one bad record cannot stop the list painting.
        On Error Resume Next
        ' The ListView is 0-based and parttemp0 is 1-based, hence the +1 on every access; the
        ' first column shows the record number.
        e.Item = New ListViewItem(parttemp0(e.ItemIndex + 1).recordNum0 & " ")
        ' Colour rules: linked parts orange; with no held level, grey when stock is positive and
        ' firebrick otherwise; with a held level, dark green when positive stock is under the
        ' reorder point, grey at or above it, red when stock is zero or less.
        If Trim(parttemp0(e.ItemIndex + 1).LinkPartNum0) <> "" Then
            e.Item.ForeColor = RGB(255, 118, 0)
        Else
            If val(parttemp0(e.ItemIndex + 1).NormHeld0) = 0 Then
                If val(parttemp0(e.ItemIndex + 1).Stock0) > 0 Then     '<---added normheld 
                    e.Item.ForeColor = RGB(74, 74, 74)
                Else
                    e.Item.ForeColor = Color.Firebrick
                End If
            Else
                If val(parttemp0(e.ItemIndex + 1).Stock0) > 0 Then     '<---added normheld 
                    If val(parttemp0(e.ItemIndex + 1).Stock0) < val(parttemp0(e.ItemIndex + 1).ReOrderAt0) _
                    Then e.Item.ForeColor = Color.DarkGreen _
                    Else e.Item.ForeColor = RGB(74, 74, 74)
                Else
                    e.Item.ForeColor = Color.Red
                End If
            End If
        End If

        ' Alternate row stripes by 1-based position; a positive RollBackCode0 then overrides the
        ' stripe.
        If ((e.ItemIndex + 1) Mod 2 = 0) Then
            e.Item.BackColor = Color.FromArgb(255, 255, 255)
        Else
            e.Item.BackColor = Color.FromArgb(243, 255, 233)
        End If

        If val(parttemp0(e.ItemIndex + 1).RollBackCode0) > 0 Then  'tag roll back items
            e.Item.BackColor = Color.FromArgb(230, 255, 255)
        End If
        e.Item.SubItems.Add(Trim(parttemp0(e.ItemIndex + 1).partnum0) & " ")
        e.Item.SubItems.Add(Trim(parttemp0(e.ItemIndex + 1).partname0) & " ")
        e.Item.SubItems.Add(" " & Trim(parttemp0(e.ItemIndex + 1).catalogNum0) & " ")
        ' Buy price shows two to four decimals after CY, e.g. 3.5 becomes "3.50" and 1.23456
        ' becomes "1.2346".
        e.Item.SubItems.Add(CY & Format(val(parttemp0(e.ItemIndex + 1).buy0), "0.00##"))

    End Sub
    Public Sub resetStocklist() ' begin update and display Lsit
        ' Errors are ignored, which also covers selecting rows when the list is empty.
        On Error Resume Next
        ' Falls back to the first record when plistnum is unset or past the end of the current
        ' list.
        If plistnum = 0 Or plistnum > temparayENDI Then plistnum = 1 ' point to the first record

        PartsList.BeginUpdate()
        ' Sorted by the column index held in sort; a single entry needs no sort.
        If temparayENDI > 1 Then Call ArraySort(parttemp0, sort, 1, temparayENDI) '/sort the list if needed

        ' After sorting, the row holding partrecnum is found so the earlier selection survives the
        ' re-sort; if absent, plistnum keeps the value set above.
        For I = 1 To temparayENDI
            If partrecnum = val(parttemp0(I).recordNum0) Then
                plistnum = I
                Exit For
            End If
        Next I
        ' VirtualListSize has to be set before Items(plistindex) is used, since virtual rows exist
        ' only up to that size.
        PartsList.VirtualListSize = temparayENDI 'load all the list with no items set to virtual mode
        plistindex = plistnum - 1
        PartsList.Items(plistindex).Focused = True
        PartsList.Items(plistindex).Selected = True
        ' The leading asterisk marks the sort column, matching ColumnClick, which strips and adds
        ' a leading "*"; the header also shows the part count.
        If sort = 2 Then
            PartsList.Columns(2).Text = " *    Part Description          ( " & temparayENDI.ToString & " PARTS LISTED )"
        Else
            PartsList.Columns(2).Text = "      Part Description          ( " & temparayENDI.ToString & " PARTS LISTED )"
        End If
        ' Scrolling to the selection happens only when sort is below 4.
        If sort < 4 Then PartsList.EnsureVisible(plistindex) 'keep highlit item in view cause it looks nice

        PartsList.EndUpdate() 'update and display the list
        ' Restarting Timer1 delays the detail load until 300 ms after the last change.
        Timer1.Enabled = False
        Timer1.Interval = 300
        Timer1.Enabled = True
    End Sub
    Private Sub ScanCk_CheckedChanged( _
            ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles ScanCk.CheckedChanged
        If ScanCk.Checked Then
            OkScanBut.Text = "&Select"
            ScanBox.Text = ""
            ' Turning scan mode on clears the scan text and rebuilds the list from memory.
            loadAllParts()
        End If

        ListSizeSmBut_Click(Nothing, Nothing)
    End Sub
    Private Sub PartsList_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles PartsList.ColumnClick
        If PartsList.Items.Count = 0 Then Exit Sub
        ' Drops the first character of the old sort header, which resetStocklist or this handler
        ' gave an asterisk, then marks the new column.
        PartsList.Columns(sort).Text = Mid(PartsList.Columns(sort).Text, 2, Len(PartsList.Columns(sort).Text) - 1) 'remove ast from prior sort
        sort = e.Column
        PartsList.Columns(sort).Text = "*" & PartsList.Columns(sort).Text '                  add it to current sort header
        ' The focused record is stored so resetStocklist can reselect it after sorting.
        plistindex = PartsList.FocusedItem.Index
        plistnum = plistindex + 1
        partrecnum = val(parttemp0(plistnum).recordNum0)
        If PartsList.Items.Count > 1 Then resetStocklist()
    End Sub
    Private Sub PartsList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartsList.Click
        ' Each click restarts the 300 ms countdown, so details load once after the user stops
        ' moving.
        Timer1.Enabled = False
        Timer1.Interval = 300
        Timer1.Enabled = True
    End Sub
    Private Sub PartsList_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PartsList.KeyUp
        ' Same debounce as a click, so arrow-key browsing loads only the row the user settles on.
        Timer1.Enabled = False
        Timer1.Interval = 300
        Timer1.Enabled = True
    End Sub
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim pict As String
        If PartsList.SelectedIndices.Count > 0 Then
            plistindex = PartsList.FocusedItem.Index
            plistnum = plistindex + 1
            partrecnum = val(parttemp0(plistnum).recordNum0)
            ' LOADone reads the record into partrec0, which then replaces the cached copies in
            ' parttemp0 and part0 so list and master array match the file.
            LOADone(FILENAME & ".Pbf", partarayENDI, partrecnum, 1, 416)

            parttemp0(plistnum) = partrec0
            part0(partrecnum) = partrec0
            stocklabel.Text = Trim(partrec0.Stock0)
            Me.BOrderLabel.Text = Trim(partrec0.backord0)
            Me.DateLabel.Text = partrec0.PartDate0
            ' Available is stock - back order + on order; at or below ReOrderAt0 the order
            ' quantity is held + back order - on order - stock. Example: stock 2, back order 1, on
            ' order 0, reorder-at 3, held 10 gives 1 <= 3, so 10 + 1 - 0 - 2 = 9.
            If val(partrec0.Stock0) - val(partrec0.backord0) + val(partrec0.OnOrder0) _
  <= val(partrec0.ReOrderAt0) _
  Then Me.reorderLabel.Text = Trim((val(partrec0.NormHeld0) + val(partrec0.backord0) - val(partrec0.OnOrder0) - val(partrec0.Stock0)).ToString) _
  Else reorderLabel.Text = "0"
            ' Negative or fractional-below-one quantities display as 0.
            If val(reorderLabel.Text) < 1 Then reorderLabel.Text = "0"

            onOrderLabel.Text = Trim(partrec0.OnOrder0)
            binLabel.Text = Trim(partrec0.bin0)
            Me.packLabel.Text = Trim(partrec0.PerPack0)

            pict = UCase(Trim(parttemp0(plistnum).partpict0))
            ' Keeps the text after the last dot; with no dot the whole name is kept.
            pict = pict.Substring(pict.LastIndexOf(".") + 1)

            Me.picturePanel.Visible = False
            ' The leading dash means any real match starts at position 2 or later; an empty
            ' extension returns 1 and leaves the button plain.
            If InStr("-GIF-JPG-JPEG-BMP-WMF-PNG-ICO", pict) > 1 Then
                showPictBut.BackColor = Color.Yellow
            Else
                showPictBut.BackColor = Color.Transparent
            End If
        Else
            onOrderLabel.Text = " "
            binLabel.Text = " "
            packLabel.Text = " "
            reorderLabel.Text = " "
            stocklabel.Text = " "
            DateLabel.Text = " "
            BOrderLabel.Text = " "
        End If
        ' The timer is one-shot; each event that wants a refresh re-enables it.
        Timer1.Enabled = False
    End Sub

    Private Sub PartsList_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PartsList.KeyPress
        ' Outside scan mode Enter plays the done sound unless sound is off in setup, then acts as
        ' a double click to add the part.
        If Asc(e.KeyChar) = Keys.Enter And ScanCk.Checked = False Then
            If Not CompSetup0.Osoundoff0 = "1" Then
                On Error Resume Next
                Dim player As New SoundPlayer("posdone.wav")
                player.Play()
            End If

            PartsList_DoubleClick(sender, e)
            e.KeyChar = ""
            keysfind = ""
            typedIn = ""
            PartsList.Focus()
            Exit Sub
        ElseIf Asc(e.KeyChar) = Keys.Enter And ScanCk.Checked = True And Not PartsList.FocusedItem Is Nothing Then
            plistindex = PartsList.FocusedItem.Index
            plistnum = plistindex + 1
            partrecnum = val(parttemp0(plistnum).recordNum0)
            If UCase(Trim(ScanBox.Text)) = UCase(Trim(parttemp0(plistnum).partnum0)) Then
                If Not CompSetup0.Osoundoff0 = "1" Then
                    On Error Resume Next
                    Dim player1 As New SoundPlayer("posdone.wav")
                    player1.Play()
                End If

                OkScanBut_Click(sender, e)
                e.KeyChar = ""
                keysfind = ""
                typedIn = ""
                PartsList.Focus()
                Exit Sub
            Else
                If Not CompSetup0.Osoundoff0 = "1" Then
                    On Error Resume Next
                    Dim player1 As New SoundPlayer("POSnot.WAV")
                    player1.Play()
                End If

                PartsList.Items(plistindex).Focused = True
                PartsList.Items(plistindex).Selected = True
                keysfind = ""
                typedIn = ""
                Exit Sub
            End If
        End If

        ' Type-ahead: the key is added to keysfind; if the current row still matches, nothing
        ' moves, otherwise the first part from the top with that prefix is chosen. A first miss
        ' beeps and retries the key alone; a second miss beeps and gives up. Example: "AB" then
        ' "X" with no "ABX" part retries "X" by itself.
        Do
            ' Control and non-ASCII keys end the search and clear the typed text.
            If Asc(e.KeyChar) < 32 Or Asc(e.KeyChar) > 126 Then 'numeric keys would insert numbers
                keysfind = "" '/reguar keys insert text 
                typedIn = ""
                Exit Sub
            End If
            keysfind = keysfind & e.KeyChar
            If Mid(UCase(parttemp0(plistnum).partnum0), 1, Len(keysfind)) <> UCase(keysfind) Then
                For I = 1 To temparayENDI
                    If Mid(UCase(parttemp0(I).partnum0), 1, Len(keysfind)) = UCase(keysfind) Then
                        plistnum = I
                        repeat = 0
                        Exit For
                    End If
                Next I
                If I = temparayENDI + 1 Then
                    If repeat = 1 Then
                        keysfind = ""
                        Beep()
                        repeat = 0
                        typedIn = typedIn & e.KeyChar
                        e.KeyChar = ""
                        Exit Sub
                    End If
                    Beep()
                    keysfind = ""
                    repeat = 1
                Else
                    Exit Do
                End If
            Else
                Exit Do
            End If
        Loop

        typedIn = typedIn & e.KeyChar
        ' Clearing KeyChar keeps the ListView's own item search from acting on the key.
        e.KeyChar = ""

        plistindex = plistnum - 1
        PartsList.Items(plistindex).Focused = True
        PartsList.Items(plistindex).Selected = True
        PartsList.EnsureVisible(plistindex)
        ' In scan mode the accepted prefix is echoed to ScanBox in upper case.
        If Not Asc(e.KeyChar) = Keys.Enter And ScanCk.Checked = True Then
            ScanBox.Text = UCase(typedIn)
        End If
    End Sub
    Private Sub ScanBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ScanBox.KeyDown
        If e.KeyData = Keys.Down Then PartsList.Select()
        If e.KeyData = Keys.Up Then PartsList.Select()
        ' In scan mode the search text is re-seeded from the box on every key down, so KeyPress
        ' continues from what the box already holds.
        If ScanCk.Checked Then keysfind = LTrim(ScanBox.Text)
        If ScanCk.Checked Then typedIn = LTrim(ScanBox.Text)
    End Sub
    Private Sub ScanBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ScanBox.KeyPress

        ' Outside scan mode Enter in ScanBox hands over to OkScanBut_Click; other keys are left to
        ' the box.
        If Asc(e.KeyChar) = Keys.Enter And ScanCk.Checked = False Then
            OkScanBut_Click(sender, e)
            e.KeyChar = ""
            keysfind = ""
            typedIn = ""
            Exit Sub
        End If
        If ScanCk.Checked = False Then Exit Sub

        If Asc(e.KeyChar) = Keys.Enter And ScanCk.Checked = True And Not PartsList.FocusedItem Is Nothing Then
            plistindex = PartsList.FocusedItem.Index
            plistnum = plistindex + 1
            partrecnum = val(parttemp0(plistnum).recordNum0)
            If UCase(Trim(ScanBox.Text)) = UCase(Trim(parttemp0(plistnum).partnum0)) Then
                If Not CompSetup0.Osoundoff0 = "1" Then
                    On Error Resume Next
                    Dim player0 As New SoundPlayer("posdone.wav")
                    player0.Play()
                End If
                OkScanBut_Click(sender, e)
                e.KeyChar = ""
                keysfind = ""
                typedIn = ""
                ScanBox.Text = ""
                Exit Sub
            Else
                If Not CompSetup0.Osoundoff0 = "1" Then
                    On Error Resume Next
                    Dim player0 As New SoundPlayer("POSnot.WAV")
                    player0.Play()
                End If
                keysfind = ""
                typedIn = ""
                ScanBox.SelectAll()
                Exit Sub
            End If
        End If

        ' Same prefix search as PartsList_KeyPress, but typedIn is not tracked and the character
        ' stays in ScanBox.
        Do
            If Asc(e.KeyChar) < 32 Or Asc(e.KeyChar) > 126 Then 'numeric keys would insert numbers
                keysfind = "" '/reguar keys insert text
                Exit Sub
            End If
            keysfind = keysfind & e.KeyChar
            If Mid(UCase(parttemp0(plistnum).partnum0), 1, Len(keysfind)) <> UCase(keysfind) Then
                For I = 1 To temparayENDI
                    If Mid(UCase(parttemp0(I).partnum0), 1, Len(keysfind)) = UCase(keysfind) Then
                        plistnum = I
                        repeat = 0
                        Exit For
                    End If
                Next I
                If I = temparayENDI + 1 Then
                    If repeat = 1 Then
                        keysfind = ""
                        Beep()
                        repeat = 0
                        Exit Sub
                    End If
                    Beep()
                    keysfind = ""
                    repeat = 1
                Else
                    Exit Do
                End If
            Else
                Exit Do
            End If
        Loop
        plistindex = plistnum - 1
        PartsList.Items(plistindex).Focused = True
        PartsList.Items(plistindex).Selected = True
        PartsList.EnsureVisible(plistindex)
        ' A 400 ms delay gives scanned characters time to arrive before details load.
        Timer1.Enabled = False
        Timer1.Interval = 400
        Timer1.Enabled = True
    End Sub
    Private Sub PartsList_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PartsList.MouseClick

        plistindex = PartsList.FocusedItem.Index
        plistnum = plistindex + 1
        partrecnum = val(parttemp0(plistnum).recordNum0)
        ' In scan mode a clicked row's part number is copied into ScanBox and the search text
        ' restarts.
        If ScanCk.Checked Then
            ScanBox.Text = UCase(parttemp0(plistnum).partnum0)
            keysfind = ""
            typedIn = ""
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If PartsList.SelectedIndices.Count > 0 Then
                ' When newinvtag is positive and a change pin is set, the password form runs with
                ' password = 12 and a result of 0 cancels the edit.
                If newinvtag > 0 Then
                    If Not val(Trim(pinSetup0.pinChange0)) = 0 Then
                        PasswordForm.Label2.Text = "GarroNex Change Pin"
                        password = 12
                        PasswordForm.ShowDialog()
                        Me.BringToFront()
                        If password = 0 Then Exit Sub
                    End If
                End If
                plistindex = PartsList.FocusedItem.Index
                plistnum = plistindex + 1
                partrecnum = val(parttemp0(plistnum).recordNum0)
                ' The record is reread from the file before the edit form opens, and loadparts
                ' refreshes the list once it closes.
                LOADone(FILENAME & ".Pbf", partarayENDI, partrecnum, 1, 416)
                partnew = 0
                setToQut = 0
                partInputForm.ShowDialog()
                Me.Show()
                Call loadparts()
            End If
        End If
    End Sub
    Private Sub PartsList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartsList.DoubleClick
        Timer1.Enabled = False
        plistindex = PartsList.FocusedItem.Index
        plistnum = plistindex + 1
        partrecnum = val(parttemp0(plistnum).recordNum0)
        ' A name starting with "%" carries up to 29 characters of scan text after the marker,
        ' passed to reScan through ScanBox.
        If Mid(parttemp0(plistnum).partname0, 1, 1) = "%" Then
            ScanBox.Text = Trim(UCase(Mid(parttemp0(plistnum).partname0, 2, 29)))
            reScan()
            ScanBox.Text = ""
        End If
        ' Record number 0 means no real record, so only the failure sound and beep are given and
        ' nothing is added.
        If partrecnum = 0 Then
            On Error Resume Next
            If Not CompSetup0.Osoundoff0 = "1" Then
                Dim player0 As New SoundPlayer("POSnot.WAV")
                player0.Play()
            End If
            Beep()
            Exit Sub
        End If
        Timer1.Enabled = False
        Call AddPartToInv()
        ' Selecting the scan text lets the next scan replace it.
        ScanBox.SelectAll()
    End Sub

End Class
