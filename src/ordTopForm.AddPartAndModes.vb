' Adds a scanned or chosen part to a free line of the order grid, and switches the order form
' between view and edit modes. AddPartToInv loads the part record and can follow its link. It
' finds a blank row and asks for quantity and price as the part's flags require. It then merges
' into a matching line or fills a fresh one, retotals, and moves the highlight to the next blank
' row. Row, ivlist0, partrec0 and InvMode are shared across these methods. editBut_Click sets
' InvMode to 1 and writes the order's lock tag, viewBut_Click saves an edited order and returns
' InvMode to 0, and both call TopPanelEnabled to unlock or lock the header fields.
Partial Public Class ordTopForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the part at partrecnum and collects quantity and cost through utilform dialogs, whose
    ''' typed text comes back in Rub. It then writes one order line at Row. An empty reply cancels
    ''' without changing the order, and an occupied row 80 hands control to editBut_Click.
    ''' </summary>
    Private Sub AddPartToInv()
        'This routine was re written for networking so that every procedure
        ' for catching incoming order parts from scanning, requisitions and repairs is orderd by time.

        Dim STRqty As String

        'Check Order Status
        If IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "D" Or IvTopRec0.Stat0 = "C" Then
            MsgBox("Parts on Filled Orders or Credited Returns  can not be Added." & vbCr & "To Edit, change Order Status to Not Paid", MsgBoxStyle.Critical, "Edit Order Bottom")
            Exit Sub
        End If

        ' STRqty holds any non-numeric suffix typed with the quantity and stays empty when no
        ' quantity prompt is shown.
        STRqty = ""

        'Get Part Record
        loadone(FILENAME & ".Pbf", 0, partrecnum, 1, 416)
        'This is test to see if the part has been linked to another part
        While Val(partrec0.LinkPartrecnum0) > 0
            ' Each Yes replaces partrecnum with the link target and reloads it, so a chain of
            ' links is followed one hop per answer. No keeps the current record even if it is
            ' itself linked.
            If MsgBox("This Part is linked to another Part , Think about which part to Order" & vbCr & _
                    "Press YES to select the Linked to Part." & vbCr & _
                    "Press NO to keep the selected the Parts.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                    "Linked Part Should not be Ordered") = MsgBoxResult.Yes Then
                partrecnum = CInt(Val(partrec0.LinkPartrecnum0))
            Else : Exit While
            End If
            'Load the linked part record so that all other prcedures will work with the correct part
            loadone(FILENAME & ".Pbf", 0, partrecnum, 1, 416)
        End While

        'Test for network collision
        If UCase(Trim(partrec0.partnum0)) <> UCase(Trim(part0(partrecnum).partnum0)) Then
            ' partrec0 was just read from file, while part0 holds the copy the list shows.
            ' Differing part numbers mean the record changed since the list was loaded, so nothing
            ' is added.
            MsgBox("This has been move or changed by another user")
            Exit Sub
        End If

        'Find blank line on Invoice for non networkcollision
        If Trim(ivlist0(Row).partnum0) <> "" Or _
        Trim(ivlist0(Row).partname0) <> "" Or _
        Val(ivlist0(Row).cost0) <> 0 Or _
        Val(ivlist0(Row).CurrQtyRecv0) <> 0 Then
' Starting from the current Row, each occupied row moves the white highlight one row down. It
' stops at a row with no part number, name, cost or received quantity.
FindBlank:
            If Row < 80 Then
                partbox(Row).BackColor = RGB(240, 240, 240)
                costbox(Row).BackColor = RGB(240, 240, 240)
                taxbox(Row).BackColor = RGB(240, 240, 240)
                Qtybox(Row).BackColor = RGB(240, 240, 240)
                recvbox(Row).BackColor = RGB(240, 240, 240)
                Row += 1
                partbox(Row).BackColor = Color.White
                costbox(Row).BackColor = RGB(240, 240, 240)
                taxbox(Row).BackColor = RGB(240, 240, 240)
                Qtybox(Row).BackColor = RGB(240, 240, 240)
                recvbox(Row).BackColor = RGB(240, 240, 240)
            Else
                MsgBox("BW did not find a blank line on this Order or Order full")
                editBut_Click(Nothing, Nothing)
                Exit Sub
            End If
            If Trim(ivlist0(Row).partnum0) <> "" Or _
            Trim(ivlist0(Row).partname0) <> "" Or _
            Val(ivlist0(Row).cost0) <> 0 Or _
            Val(ivlist0(Row).CurrQtyRecv0) <> 0 Then GoTo FindBlank
        End If

        'Loop if repeaten line
        J = 0
        ' The loop repeats only after a quantity over 999999 is rejected. Parts with AskCostAt0
        ' set jump to Part with qty untouched, and parts not asking for quantity go to SetQty1
        ' with qty 1.
        Do
            'Get Amount of Parts to be Added
            If Val(partrec0.AskCostAt0) = 0 Then
                If Val(partrec0.AskQut0) = 1 Or askQutCk.Checked Or J = 1 Then
                    utilform.inputPanel.Visible = True
                    utilform.InputLabel.Text = "Input Quantity"
                    utilform.TextBox.Text = "1"
                    utilform.Width = 239
                    utilform.ShowDialog()
                    BringToFront()
                    ' Val reads only the leading number, so "3BX" gives qty 3, and after getstring
                    ' STRqty becomes "BX".
                    qty = Val(Rub)
                    STRqty = UCase(Trim(Rub))
                    getstring(STRqty)
                    If qty > 999999 Then
                        Beep()
                        MsgBox("Quantity to big! " & qty.ToString, MsgBoxStyle.Critical, "QUANTITY ERROR")
                        qty = 0
                    Else
                        Exit Do
                    End If
                Else
                    GoTo SetQty1
                End If
            Else
                GoTo Part
            End If
        Loop

        ' An empty quantity reply cancels the add. It plays a sound when Osoundoff0 is not "1" and
        ' beeps otherwise.
        If Rub = "" Then
            If CompSetup0.Osoundoff0 <> "1" Then
                On Error Resume Next
                Dim player As New System.Media.SoundPlayer("poscans.wav")
                player.Play()
            Else : Beep()
            End If
            Exit Sub
        End If
        GoTo Part

SetQty1:
        qty = 1
Part:
        'Get Cost Price
        cost = Val(partrec0.buy0)
        ' tot1 keeps the stored buy price so it survives the price prompt, which overwrites cost.
        tot1 = cost

        'Get Customer Cost Price
        If Val(partrec0.AskCostAt0) = 1 Or _
        Val(partrec0.AskPrice0) = 1 Or _
        AskPriceCk.Checked Or _
        cost = 0 Then
            ' The price prompt also appears when the stored buy price is 0, and it repeats until
            ' the value is not above 9999999.
            Do
                utilform.inputPanel.Visible = True
                utilform.InputLabel.Text = "Input Cost Price" & vbCr & "with tax"
                utilform.TextBox.Text = cost.ToString
                utilform.Width = 239
                utilform.ShowDialog()
                BringToFront()
                cost = Val(Rub)
                If cost > 9999999 Then
                    Beep()
                    MsgBox("Price to big! " & cost.ToString, MsgBoxStyle.Critical, "PRICE ERROR")
                Else
                    Exit Do
                End If
            Loop

            If Trim(Rub) = "" Then
                If CompSetup0.Osoundoff0 <> "1" Then
                    On Error Resume Next
                    Dim player As New System.Media.SoundPlayer("poscans.wav")
                    player.Play()
                Else : Beep()
                End If
                Exit Sub
            End If
        End If

        'Get Customer Cost Price
        If Val(partrec0.AskCostAt0) = 1 Then
            ' For parts priced by amount, the typed total becomes a quantity at the stored unit
            ' price. Buy price 2.5 and an entry of 10 give qty 4 at a line cost of 2.5. A zero
            ' stored price gives qty 1 at cost 0.
            If tot1 <> 0 Then
                qty = cost / tot1
            Else
                qty = 1
            End If
            cost = tot1
        End If

        'Linkj ...Read Linked Record
        If Val(partrec0.LinkPartrecnum0) > 0 Then
            ' The linked record is read here because its bin is copied into the order line below.
            loadone(FILENAME & ".Pbf", 0, CInt(Val(partrec0.LinkPartrecnum0)), 23, 416)
        End If

        ' The list cache takes the record just read, keeping the collision check in step for the
        ' next add.
        part0(partrecnum) = partrec0

SearchSame:

        'Search for Identicle Same parts 
        For J = 1 To 80
            ' A repeat must have the same record number (the linked one if set), the same file and
            ' a line cost equal to this entry's cost. A line whose price was typed differently
            ' is not merged.
            If Trim(partrec0.LinkPartrecnum0) <> "" Then
                Rub = Trim(partrec0.LinkPartrecnum0)
            Else
                Rub = Trim(partrec0.recordNum0)
            End If
            If Trim(ivlist0(J).recordNum0) = Rub And _
                Trim(UCase(ivlist0(J).FileName0)) = UCase(FILENAME) And _
                Val(ivlist0(J).cost0) = cost Then
                If CompSetup0.Osoundoff0 <> "1" Then
                    On Error Resume Next
                    Dim player As New System.Media.SoundPlayer("posrep.wav")
                    player.Play()
                End If
                ' With collateCk checked, repeats go on the blank row found earlier as a separate
                ' line. Otherwise Row becomes matching line J, and ILCopy adds to its quantity
                ' without clearing it.
                If collateCk.Checked Then GoTo CopyIn
                partbox(Row).BackColor = RGB(240, 240, 240)
                costbox(Row).BackColor = RGB(240, 240, 240)
                taxbox(Row).BackColor = RGB(240, 240, 240)
                Qtybox(Row).BackColor = RGB(240, 240, 240)
                recvbox(Row).BackColor = RGB(240, 240, 240)
                Row = J
                partbox(Row).BackColor = Color.White
                costbox(Row).BackColor = RGB(240, 240, 240)
                taxbox(Row).BackColor = RGB(240, 240, 240)
                Qtybox(Row).BackColor = RGB(240, 240, 240)
                recvbox(Row).BackColor = RGB(240, 240, 240)
                GoTo ILCopy
            End If
        Next

        If CompSetup0.Osoundoff0 <> "1" Then
            On Error Resume Next
            Dim player As New System.Media.SoundPlayer("posdone.wav")
            player.Play()
        End If
        On Error GoTo 0

' Only new lines are cleared here; a merged line jumps past this to ILCopy so its existing
' quantity is kept.
CopyIn:
        'Initialize Order Line if frist time Part added
        cleanInvline(ivlist0(Row))

ILCopy:

        'Linked to Another Part Ck.Checked Amount = 1
        If Trim(partrec0.LinkPartrecnum0) <> "" Then
            ' A linked part is stored under the target's record number with the link quantity and
            ' the target's bin, and the repeat search matches on this record number.
            ivlist0(Row).recordNum0 = Trim(partrec0.LinkPartrecnum0).PadRight(5)
            ivlist0(Row).linkQty0 = Val(partrec0.LinkPartQut0).ToString.PadRight(6)
            ivlist0(Row).bin0 = Trim(linkpartrec0.bin0).PadRight(6)
        Else
            ivlist0(Row).recordNum0 = Trim(partrec0.recordNum0).PadRight(5)
            ivlist0(Row).linkQty0 = Space(6)
            ivlist0(Row).bin0 = Trim(partrec0.bin0).PadRight(6)
        End If
        ivlist0(Row).FileName0 = FILENAME.PadRight(8)
        ' The quantity is added to what the line already holds, then the suffix is appended: "2"
        ' plus qty 3 with suffix "M" gives "5M". Val stops at the suffix, so a later merge still
        ' adds correctly.
        ivlist0(Row).Qty0 = ((Val(ivlist0(Row).Qty0) + qty).ToString + STRqty).PadRight(6)
        ' A catalog number longer than two characters replaces the part number. Its first 15
        ' characters become the part number, and characters 16 to 20 are put in front of the part
        ' name.
        If Trim(partrec0.catalogNum0) <> "" And Len(Trim(partrec0.catalogNum0)) > 2 Then
            ivlist0(Row).partnum0 = Mid(partrec0.catalogNum0.PadRight(20), 1, 15)
            ivlist0(Row).partname0 = Trim(Trim(Mid(partrec0.catalogNum0.PadRight(20), 16, 20) + "  " + Trim(partrec0.partname0))).PadRight(45)
        Else
            ivlist0(Row).partnum0 = Trim(partrec0.partnum0).PadRight(15)
            ivlist0(Row).partname0 = Trim(partrec0.partname0).PadRight(45)
        End If
        ivlist0(Row).Points0 = " "
        ivlist0(Row).cost0 = (cost).ToString.PadRight(10)
        ' Any text in the order's STaxBox leaves the line tax blank; otherwise the part's own tax
        ' code is used.
        If Trim(STaxBox.Text) = "" Then
            ivlist0(Row).tax0 = Trim(partrec0.tax0).PadRight(4)
        Else
            ivlist0(Row).tax0 = " ".PadRight(4)
        End If
        ivlist0(Row).TaxBeforMarkup0 = Trim(partrec0.TaxBeforMarkup0)


        ' qty takes the line's full quantity before the line is cleared, so the total is not lost
        ' when addBuild runs.
        If partrec0.Build0 = "1" Then
            If MsgBox("This part has a Build List do you wish to list Items instead of the Main Build Item.", _
                      MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question, _
                      "Build List") = MsgBoxResult.Yes Then
                qty = Val(ivlist0(Row).Qty0)
                cleanInvline(ivlist0(Row))
                addBuild()
            End If
        End If


        InvReTotal()

' Advances past the line just written to the next empty row, skipping occupied rows as FindBlank
' does. At row 80 it calls editBut_Click and stops.
SetNext:
        If Row < 80 Then
            partbox(Row).BackColor = RGB(240, 240, 240)
            costbox(Row).BackColor = RGB(240, 240, 240)
            taxbox(Row).BackColor = RGB(240, 240, 240)
            Qtybox(Row).BackColor = RGB(240, 240, 240)
            recvbox(Row).BackColor = RGB(240, 240, 240)
            Row += 1
            partbox(Row).BackColor = Color.White
            costbox(Row).BackColor = RGB(240, 240, 240)
            taxbox(Row).BackColor = RGB(240, 240, 240)
            Qtybox(Row).BackColor = RGB(240, 240, 240)
            recvbox(Row).BackColor = RGB(240, 240, 240)
        Else
            editBut_Click(Nothing, Nothing)
            Exit Sub
        End If
        If Trim(ivlist0(Row).partnum0) <> "" Or _
        Trim(ivlist0(Row).partname0) <> "" Or _
        Val(ivlist0(Row).cost0) <> 0 Or _
        Val(ivlist0(Row).CurrQtyRecv0) <> 0 Then GoTo SetNext
        ' Focus passes through the row's part box and, after DoEvents, ends on ScanBox, ready for
        ' the next scan.
        If scanbackCk.Checked Then ScanCk.Checked = True
        If PartsList.ContainsFocus = False Then ListSizeSmBut_Click(Nothing, Nothing)
        partbox(Row).Select()
        Application.DoEvents()
        ScanBox.Select()
        ' Disabling and then re-enabling Timer1 restarts its 300 ms countdown from this add.
        If StockPanel.Visible Then
            Timer1.Enabled = False
            Timer1.Interval = 300
            Timer1.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Removes digits, commas, dots and minus signs and keeps every other character, so "12,5kg"
    ''' becomes "kg". The result replaces the caller's string through ByRef.
    ''' </summary>
    Sub getstring(ByRef qutext As String)
        Dim TEMPqutext As String = ""
        For I = 1 To Len(qutext)
            If InStr(",0123456789.-", Mid(qutext, I, 1)) = 0 Then TEMPqutext += Mid(qutext, I, 1)
        Next
        qutext = TEMPqutext
    End Sub

    ''' <summary>
    ''' Leaves edit mode. When InvMode is not 0, the order is saved, the highlight is cleared from
    ''' the rows and the header becomes read-only. The form then takes the tan colours, hides the
    ''' edit panels and clears newinvtag.
    ''' </summary>
    Private Sub viewBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles viewBut.Click
        If Notepanel.Visible = True Then noteexitBut_Click(Nothing, Nothing)
        ReturnBut_Click(sender, e)
        If InvMode <> 0 Then
            HotkeyExit_Click(sender, e)
            partbox(Row).BackColor = RGB(240, 240, 240)
            costbox(Row).BackColor = RGB(240, 240, 240)
            taxbox(Row).BackColor = RGB(240, 240, 240)
            Qtybox(Row).BackColor = RGB(240, 240, 240)
            recvbox(Row).BackColor = RGB(240, 240, 240)
            Row = 1
            partbox(Row).BackColor = RGB(240, 240, 240)
            costbox(Row).BackColor = RGB(240, 240, 240)
            taxbox(Row).BackColor = RGB(240, 240, 240)
            Qtybox(Row).BackColor = RGB(240, 240, 240)
            recvbox(Row).BackColor = RGB(240, 240, 240)
            InvMode = 0
            partbox(1).Select()
            namebox.Select()
            ' fillOrderRecToSave gathers the form into the record, and saveOrder then writes it.
            fillOrderRecToSave()
            saveOrder(Pre, InvNumber)
        End If
        TypeLabel.BackColor = RGB(193, 153, 98)
        Label100.BackColor = RGB(193, 153, 98)
        Label98.BackColor = RGB(193, 153, 98)
        Label99.BackColor = RGB(193, 153, 98)
        Label102.BackColor = RGB(193, 153, 98)
        Label101.BackColor = RGB(193, 153, 98)
        Label111.BackColor = RGB(193, 153, 98)
        Label112.BackColor = RGB(193, 153, 98)

        InvMode = 0
        StockPanel.Visible = False
        BackColor = RGB(230, 209, 173)
        BackgroundImage = BrPan.BackgroundImage
        TopPanelEnabled(False)
        Label87.Left = 134
        Label88.Width = 12
        EditButPanel.Visible = False
        AllBut.Enabled = True
        EditTopPanel.Visible = True
        ViewButPanel.Visible = True
        FindOPTPanel.Visible = False
        picturePanel.Visible = False
        newinvtag = 0
    End Sub

    ''' <summary>
    ''' Enters edit mode. For an existing order, it reads the top record, warns when its lock tag is
    ''' "1", and asks for the PIN when one is set. New orders and InvMode 2 skip straight to Setup.
    ''' It then saves the lock tag before choosing a field to focus.
    ''' </summary>
    Private Sub editBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles editBut.Click
        If InvMode = 1 Then Exit Sub
        If Notepanel.Visible = True Then noteexitBut_Click(Nothing, Nothing)
        ReturnBut_Click(sender, e)
        HotkeyExit_Click(sender, e)
        If newinvtag > 0 Or InvMode = 2 Then GoTo Setup
        loadone(Pre & "OrdTop.iv4", 0, InvNumber, 20, IvTopLn)
        'Networking  Check if already being edited and msg 
        If IvTopRec0.locktag0 = "1" Then
            If MsgBox("This Order is tagged as being edited by another user." & vbCr & _
            "Please check, if not press Yes to override tag.", _
             MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + _
             MsgBoxStyle.Critical, "Networking Warning") = MsgBoxResult.No Then Exit Sub
            ' Overriding the tag reloads the whole order so the form shows the copy on file.
            loadOrder(Pre, InvNumber)
            fillOrderBoxs()
        End If
        'Password ck
        If Val(Trim(pinSetup0.pinChange0)) <> 0 Then
            PasswordForm.Label2.Text = "GarroNex Change Pin"
            ' If password is 0 after the dialog closes, the method returns without entering edit
            ' mode.
            password = 12
            PasswordForm.ShowDialog()
            BringToFront()
            If password = 0 Then Exit Sub
        End If
Setup:
        ' Coming from view mode, the order is reloaded from file so edits start from the saved
        ' copy.
        If InvMode = 0 Then
            loadOrder(Pre, InvNumber)
            fillOrderBoxs()
        End If
        CompSetup0.LastEditOrdNum0 = Pre & InvNumber.ToString
        saveone("OrdSetup" & computer & ".fil", 0, 1, 7, compsetupln)
        TypeLabel.BackColor = RGB(101, 153, 38)
        Label100.BackColor = RGB(101, 153, 38)
        Label98.BackColor = RGB(101, 153, 38)
        Label99.BackColor = RGB(101, 153, 38)
        Label102.BackColor = RGB(101, 153, 38)
        Label101.BackColor = RGB(101, 153, 38)
        Label111.BackColor = RGB(101, 153, 38)
        Label112.BackColor = RGB(101, 153, 38)

        InvMode = 1
        picturePanel.Visible = False
        StockPanel.Visible = False

        TopPanelEnabled(True)
        BackColor = RGB(215, 238, 187)
        BackgroundImage = GrPan.BackgroundImage
        If CompSetup0.wordRAP0 = "1" Then WordRapCk.Checked = True Else WordRapCk.Checked = False
        Label87.Left = 258
        Label88.Width = 138
        EditTopPanel.Visible = True
        ViewButPanel.Visible = False
        EditButPanel.Visible = True
        AllBut.Enabled = True
        FindOPTPanel.Visible = False

        ' The lock tag is saved to the top record on file, which is the tag editBut_Click checks
        ' before warning another user.
        IvTopRec0.locktag0 = "1"
        saveone(Pre & "OrdTop.iv4", 0, InvNumber, 20, IvTopLn)
        ' New orders whose Actnum0 is 1, and orders with status P or C, start in the name box.
        ' Otherwise focus returns to the cell of Row given by col: 1 part, 2 cost, 3 tax, 4
        ' quantity, 5 received. col is then reset to 0.
        If newinvtag = 1 And Val(IvTopRec0.Actnum0) = 1 Then
            namebox.Select()
        ElseIf IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "C" Then
            namebox.Select()
        Else
            If col = 1 Then
                partbox(Row).Select()
            ElseIf col = 2 Then
                costbox(Row).Select()
            ElseIf col = 3 Then
                taxbox(Row).Select()
            ElseIf col = 4 Then
                Qtybox(Row).Select()
            ElseIf col = 5 Then
                recvbox(Row).Select()
            End If
            col = 0
        End If
    End Sub

    ''' <summary>
    ''' True makes the header text boxes writable and enables the add and status panels and the
    ''' emailed and printed checks; False reverses this.
    ''' </summary>
    Sub TopPanelEnabled(ByVal tf As Boolean)
        namebox.ReadOnly = Not tf
        firstBox.ReadOnly = Not tf
        contactBox.ReadOnly = Not tf
        addBox.ReadOnly = Not tf
        CityBox.ReadOnly = Not tf
        PostBox.ReadOnly = Not tf
        PhBox.ReadOnly = Not tf
        FaxBox.ReadOnly = Not tf
        MobBox.ReadOnly = Not tf
        STaxBox.ReadOnly = Not tf
        OrdBox.ReadOnly = Not tf
        jobBox.ReadOnly = Not tf
        SpareBox.ReadOnly = Not tf
        CodeBox.ReadOnly = Not tf
        DayBox.ReadOnly = Not tf
        MonBox.ReadOnly = Not tf
        YearBox.ReadOnly = Not tf
        CrDateBox.ReadOnly = Not tf
        AgeBox.ReadOnly = Not tf
        TermBox.ReadOnly = Not tf
        StaffBox.ReadOnly = Not tf
        addPanel.Enabled = tf
        StatPanel.Enabled = tf
        YesEmailedCk.Enabled = tf
        YesPrintedCk.Enabled = tf
    End Sub

End Class
