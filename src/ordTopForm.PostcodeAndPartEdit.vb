' Handles edits on the order form. It fills an empty postcode from the first customer whose city
' matches, marks order lines' received quantities in bulk, and opens the part editor or the sales
' view. These handlers talk to the dialogs through shared variables such as plistnum, partrecnum,
' partnew, setToQut, viewtype and salearay0. They set those variables and load records with
' loadone before they open partInputForm or viewform as modal dialogs. After a dialog closes, they
' reload the parts list and give focus back to it.
Partial Public Class ordTopForm
    Inherits System.Windows.Forms.Form

    Private Sub CityBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CityBox.Leave

        ' The city text is passed through BCaseF first. The match below also trims both sides and
        ' ignores case.
        sender.Text = BCaseF(sender.Text)
        ' For each customer in turn, the billing city is checked before the delivery city. So a
        ' delivery match in an earlier record beats a billing match in a later one.
        If Trim(PostBox.Text) = "" And Not Trim(CityBox.Text) = "" Then
            For cd = 1 To custendi
                If UCase(Trim(custaray0(cd).city0)) = UCase(Trim(CityBox.Text)) Then
                    PostBox.Text = custaray0(cd).post0
                    Exit Sub
                ElseIf UCase(Trim(custaray0(cd).Dcity0)) = UCase(Trim(CityBox.Text)) Then
                    PostBox.Text = custaray0(cd).Dpost0
                    Exit Sub
                End If
            Next
        End If
    End Sub

    Private Sub PostBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PostBox.Leave

        ' This is the same lookup as CityBox_Leave, run when the postcode is left blank, but it
        ' does not reformat the city.
        If Trim(PostBox.Text) = "" And Not Trim(CityBox.Text) = "" Then
            For cd = 1 To custendi
                If UCase(Trim(custaray0(cd).city0)) = UCase(Trim(CityBox.Text)) Then
                    PostBox.Text = custaray0(cd).post0
                    Exit Sub
                ElseIf UCase(Trim(custaray0(cd).Dcity0)) = UCase(Trim(CityBox.Text)) Then
                    PostBox.Text = custaray0(cd).Dpost0
                    Exit Sub
                End If
            Next
        End If
    End Sub

    Private Sub ALLBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllBut.Click
        ' When InvMode is 0, the button acts as an edit shortcut. It takes Row from the button's
        ' Tag, sets col to 1 and hands off to editBut_Click.
        If InvMode = 0 Then
            Beep()
            Row = Val(sender.tag)
            col = 1
            editBut_Click(sender, e)
            Exit Sub
        End If
        H = MsgBox("Press Yes to fill all empty Received fields with 'ALL' " & Chr(13) _
        & "Press No to change 'ALL' and 'empty' to '0'.  Note: 'ALL' means all supplied.", MsgBoxStyle.YesNoCancel _
        + MsgBoxStyle.Question, "Full with 0 ")
        ' MsgBox returns 2 for Cancel, 6 for Yes and 7 for No.
        If H = 2 Then Exit Sub
        ' Only lines with a nonzero Qty are changed. Val("ALL") is 0, so No turns "ALL", empty or
        ' "0" into "0 ", and Yes turns empty or "0" into "ALL".
        For I = 1 To 80
            If H = 7 Then
                If Val(ivlist0(I).CurrQtyRecv0) = 0 And Not Val(ivlist0(I).Qty0) = 0 Then ivlist0(I).CurrQtyRecv0 = "0 "
            End If
            If H = 6 Then
                If Val(ivlist0(I).CurrQtyRecv0) = 0 And Not Val(ivlist0(I).Qty0) = 0 Then ivlist0(I).CurrQtyRecv0 = "ALL"
            End If
        Next
        ' The order is saved first, then the boxes are refilled.
        saveOrder(Pre, InvNumber)
        fillOrderBoxs()
    End Sub

    Private Sub PEditBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PEditBut.Click
        If PartsList.SelectedIndices.Count > 0 Then
            If newinvtag > 0 Then
                ' The pin prompt runs only when newinvtag is positive and pinChange0 is nonzero.
                ' If password is still 0 after the dialog, the edit is abandoned.
                If Not Val(Trim(pinSetup0.pinChange0)) = 0 Then
                    PasswordForm.Label2.Text = "Bizz Wizz Change Pin"
                    password = 12
                    PasswordForm.ShowDialog()
                    Me.BringToFront()
                    If password = 0 Then Exit Sub
                End If
            End If
            plistindex = PartsList.FocusedItem.Index
            ' ListView indices start at 0, while parttemp0 is read from 1. The first row therefore
            ' maps to parttemp0(1).
            plistnum = plistindex + 1
            partrecnum = Val(parttemp0(plistnum).recordNum0)
            loadone(FILENAME & ".Pbf", partarayENDI, partrecnum, 1, 416)

            ' partnew set to 0 here and to 1 in PAddBut_Click tells the two uses of partInputForm
            ' apart.
            partnew = 0
            setToQut = 0
            partInputForm.ShowDialog()
            loadparts()
            Me.Show()
        Else
            Beep()
        End If
        PartsList.Select()
    End Sub

    Private Sub PAddBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PAddBut.Click
        partnew = 1
        setToQut = 0
        ' The new part starts from a cleared record, with its supplier account preset from the
        ' order header.
        clearpart(partrec0)
        partrec0.SuppAct0 = IvTopRec0.Actnum0

        partInputForm.ShowDialog()
        loadparts()
        PartsList.Select()
        Me.Show()
    End Sub

    Private Sub salesBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles salesBut.Click
        If PartsList.Items.Count = 0 Then MsgBox("No Items In List ") : Exit Sub
        ' The focused item is read below, so a selection must exist.
        If PartsList.SelectedIndices.Count = 0 Then MsgBox("A Reccord Was Not Selected") : Exit Sub

        plistindex = PartsList.FocusedItem.Index
        plistnum = plistindex + 1
        partrecnum = Val(parttemp0(plistnum).recordNum0)
        ' Slot 0 holds the current taxyear, slot 1 the year before and slot 2 two years back. Each
        ' slot has 13 month entries, 0 to 12.
        ReDim salearay0(2)
        ReDim salearay0(0).salemonth0(12)

        ReDim salearay0(1).salemonth0(12)
        ReDim salearay0(2).salemonth0(12)

        loadone(FILENAME & ".Pbf", partarayENDI, partrecnum, 1, 416)


        loadone((FILENAME & taxyear & ".Pbs"), 0, partrecnum, 24, saleLn)
        For I = 0 To 12
            salearay0(0).salemonth0(I).cost = Val(salefileRec0.salesmonth0(I).partcost0)
            salearay0(0).salemonth0(I).SoldEx = Val(salefileRec0.salesmonth0(I).partSoldEx0)
            salearay0(0).salemonth0(I).sold = Val(salefileRec0.salesmonth0(I).partsold0)
            salearay0(0).salemonth0(I).soldQut = Val(salefileRec0.salesmonth0(I).partsoldQut0)
        Next

        ' Str puts a leading space before positive numbers, and Trim strips it before the file
        ' name is built.
        loadone((FILENAME & Trim(Str(Val(taxyear) - 1)) & ".Pbs"), 0, partrecnum, 24, saleLn)
        For I = 0 To 12
            salearay0(1).salemonth0(I).cost = Val(salefileRec0.salesmonth0(I).partcost0)
            salearay0(1).salemonth0(I).SoldEx = Val(salefileRec0.salesmonth0(I).partSoldEx0)
            salearay0(1).salemonth0(I).sold = Val(salefileRec0.salesmonth0(I).partsold0)
            salearay0(1).salemonth0(I).soldQut = Val(salefileRec0.salesmonth0(I).partsoldQut0)
        Next

        loadone((FILENAME & Trim(Str(Val(taxyear) - 2)) & ".Pbs"), 0, partrecnum, 24, saleLn)
        For I = 0 To 12
            salearay0(2).salemonth0(I).cost = Val(salefileRec0.salesmonth0(I).partcost0)
            salearay0(2).salemonth0(I).SoldEx = Val(salefileRec0.salesmonth0(I).partSoldEx0)
            salearay0(2).salemonth0(I).sold = Val(salefileRec0.salesmonth0(I).partsold0)
            salearay0(2).salemonth0(I).soldQut = Val(salefileRec0.salesmonth0(I).partsoldQut0)
        Next

        viewtype = 8
        doctype = 8
        Cursor = Cursors.WaitCursor

        viewform.ShowDialog()

        ' The form is re-enabled and the cursor restored after the modal view closes.
        Enabled = True
        BringToFront()
        Cursor = Cursors.Default

        PartsList.Select()
    End Sub
End Class
