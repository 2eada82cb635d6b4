' Moves an order's header record between the shared IvTopRec0 structure and the form's boxes and
' check boxes, and formats one item row for display. fillOrderBoxs copies the record into the
' controls, and fillOrderRecToSave copies the controls back, rounding the total and turning the
' status check boxes into a status letter. Both call InvReTotal first, so they work from freshly
' computed totals. calcBotLine fills the part, cost, tax and quantity boxes for one row.
Imports System.Drawing.Printing
Imports RareFind.DigitalDocumentCreation
Partial Public Class ordTopForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents invnumLabel As System.Windows.Forms.Label
    Friend WithEvents YesEmailedCk As System.Windows.Forms.CheckBox
    Friend WithEvents YesPrintedCk As System.Windows.Forms.CheckBox

    Private Sub fillOrderBoxs()

        InvReTotal()

        '-----All ivTopRec.dat Gets fillt in here

        If Val(IvTopRec0.LinkedActnum0) > 0 Then
            ' A linked account number is shown in brackets ahead of the order's own account number
            ' and the customer name.
            toplabel.Text = "(" & Trim(IvTopRec0.LinkedActnum0) & ") " & Trim(IvTopRec0.Actnum0) & " " & Trim(custaray0(Val(IvTopRec0.Actnum0)).name0)
        Else
            toplabel.Text = Trim(IvTopRec0.Actnum0) & " " & Trim(custaray0(Val(IvTopRec0.Actnum0)).name0)
        End If
        ' Pads with spaces and then cuts, so the label is always exactly 39 characters; a
        ' 50-character text loses its last 11.
        toplabel.Text = Mid(toplabel.Text & Space(39), 1, 39)
        ' Val drops padding and leading zeros from the record number, so a stored "00042" shows as
        ' the prefix followed by 42.
        invnumLabel.Text = IvTopRec0.IPre0 & Val(IvTopRec0.recordnum0).ToString
        namebox.Text = Trim(IvTopRec0.name0)
        firstBox.Text = Trim(IvTopRec0.first0)
        contactBox.Text = Trim(IvTopRec0.contact0)
        ' add2tag0 chooses which address set fills the shared address boxes: 0 for the main
        ' address, anything else for the delivery address. fillOrderRecToSave writes the boxes
        ' back to the matching set.
        If Val(IvTopRec0.add2tag0) = 0 Then
            ' checkstop is held at 1 only while the check box is set from the record, then
            ' returned to 0.
            checkstop = 1 : MainAddCk.Checked = True : checkstop = 0 : addBox.Text = Trim(IvTopRec0.add0) : CityBox.Text = Trim(IvTopRec0.city0) : PostBox.Text = Trim(IvTopRec0.post0)
        Else
            checkstop = 1 : DeliveryCk.Checked = True : checkstop = 0 : addBox.Text = Trim(IvTopRec0.Dadd0) : CityBox.Text = Trim(IvTopRec0.Dcity0) : PostBox.Text = Trim(IvTopRec0.Dpost0)
        End If
        PhBox.Text = Trim(IvTopRec0.ph0)
        FaxBox.Text = Trim(IvTopRec0.fax0)
        MobBox.Text = Trim(IvTopRec0.MOB0)
        ' The tax number box is editable only when TaxBeforMarkup0 is 1. Otherwise it is blanked
        ' to one space, which the save step stores back as a single space.
        If Val(AllSetup0.TaxBeforMarkup0) = 1 Then
            STaxBox.Enabled = True
            STaxBox.Text = Trim(IvTopRec0.taxnum0)
        Else
            STaxBox.Enabled = False
            STaxBox.Text = " "
        End If
        OrdBox.Text = Trim(IvTopRec0.order0)
        jobBox.Text = Trim(IvTopRec0.job0)
        SpareBox.Text = Trim(IvTopRec0.spare10)
        CodeBox.Text = Trim(IvTopRec0.code0)
        DayBox.Text = Trim(IvTopRec0.IDay0)
        MonBox.Text = Trim(IvTopRec0.IMonth0)
        YearBox.Text = Trim(IvTopRec0.IYear0)
        CrDateBox.Text = Mid(Trim(IvTopRec0.crdate0), 7, 2) & "-" & Mid(Trim(IvTopRec0.crdate0), 5, 2) & "-" & Mid(Trim(IvTopRec0.crdate0), 1, 4)
        AgeBox.Text = Trim(IvTopRec0.md0)
        TermBox.Text = Trim(IvTopRec0.term0)
        StaffBox.Text = Trim(IvTopRec0.Staff0)
        ' The staff number in StaffBox indexes the User0 array to find the name shown.
        salespL.Text = "Staff = " & Trim(User0(Val(StaffBox.Text)).username0)


        If Val(IvTopRec0.printStat0) = 1 Then
            YesPrintedCk.Checked = True
        Else
            YesPrintedCk.Checked = False
        End If

        If Val(IvTopRec0.sentEmail0) = 1 Then
            YesEmailedCk.Checked = True
        Else
            YesEmailedCk.Checked = False
        End If

        ' Each known status letter ticks one box and sets the caption. With an unknown letter,
        ' statName keeps whatever it held before.
        If IvTopRec0.Stat0 = "P" Then checkstop = 1 : FilledCk.Checked = True : statName = "Finalised Order"
        If IvTopRec0.Stat0 = "D" Then checkstop = 1 : SuppCk.Checked = True : statName = "Supplied Order"
        If IvTopRec0.Stat0 = "N" Then checkstop = 1 : OrdCk.Checked = True : statName = "ORDER"
        If IvTopRec0.Stat0 = "R" Then checkstop = 1 : ReturnCk.Checked = True : statName = "Returned Goods"
        If IvTopRec0.Stat0 = "C" Then checkstop = 1 : RetDoneCk.Checked = True : statName = "Credit Received"
        If IvTopRec0.Stat0 = "Q" Then checkstop = 1 : PAck.Checked = True : statName = "Price & Availability"
        TypeLabel.Text = statName
        checkstop = 0
        invBotPanel.AutoScrollPosition = New System.Drawing.Point(0, 0)

        If IvTopRec0.doctag0 = "1" Then invDocVBut.BackColor = Color.DeepSkyBlue Else invDocVBut.BackColor = Color.Transparent
        If IvTopRec0.doctag0 = "1" Then InvDocBut.BackColor = Color.DeepSkyBlue Else InvDocBut.BackColor = Color.Transparent

        custrecnum = CInt(Val(IvTopRec0.Actnum0))
        ' Loads the customer record for this account into custrec0, which the following three
        ' lines read.
        loadone("SNamedata.bw1", 0, custrecnum, 10, custln)
        If custrec0.doc0 = "1" Then AccDocBut.BackColor = Color.DeepSkyBlue Else AccDocBut.BackColor = Color.Transparent
        ' The address must contain "@" after at least one character; a leading "@" does not count.
        If InStr(custrec0.email0, "@") > 1 Then emailsaveBut.BackColor = Color.LawnGreen : EmailBut.BackColor = Color.LawnGreen : CEmailBut.BackColor = Color.LawnGreen Else emailsaveBut.BackColor = Color.Transparent : EmailBut.BackColor = Color.Transparent : CEmailBut.BackColor = Color.Transparent
        ' When a credit account is shown, the printed and emailed boxes move down from 110 to 121
        ' to make room for it.
        If custrecnum > 1 And Trim(custrec0.credact0) <> "" Then ActLable.Text = "Act.= " & custrec0.credact0 : YesEmailedCk.Top = 121 : YesPrintedCk.Top = 121 Else YesEmailedCk.Top = 110 : YesPrintedCk.Top = 110 : ActLable.Text = ""
    End Sub
    Private Sub fillOrderRecToSave()

        InvReTotal()

        IvTopRec0.name0 = BCaseF(Trim(namebox.Text)) & " "
        ' An emptied name falls back to the customer's name for the account and is written back to
        ' the box.
        If Trim(IvTopRec0.name0) = "" Then IvTopRec0.name0 = custaray0(Val(IvTopRec0.Actnum0)).name0 : namebox.Text = Trim(IvTopRec0.name0)
        IvTopRec0.first0 = BCaseF(Trim(firstBox.Text)) & " "
        IvTopRec0.contact0 = BCaseF(Trim(contactBox.Text)) & " "
        If MainAddCk.Checked = True Then
            IvTopRec0.add2tag0 = "0"
            IvTopRec0.add0 = BCaseF(Trim(addBox.Text)) & " "
            IvTopRec0.city0 = BCaseF(Trim(CityBox.Text)) & " "
            IvTopRec0.post0 = Trim(PostBox.Text) & " "
        Else
            IvTopRec0.add2tag0 = "1"
            IvTopRec0.Dadd0 = BCaseF(Trim(addBox.Text)) & " "
            IvTopRec0.Dcity0 = BCaseF(Trim(CityBox.Text)) & " "
            IvTopRec0.Dpost0 = Trim(PostBox.Text) & " "
        End If
        IvTopRec0.ph0 = Trim(PhBox.Text) & " "
        IvTopRec0.fax0 = Trim(FaxBox.Text) & " "
        IvTopRec0.MOB0 = Trim(MobBox.Text) & " "
        IvTopRec0.taxnum0 = Trim(STaxBox.Text) & " "
        IvTopRec0.order0 = Trim(OrdBox.Text) & " "
        IvTopRec0.job0 = Trim(jobBox.Text) & " "
        IvTopRec0.spare10 = Trim(SpareBox.Text) & " "
        IvTopRec0.code0 = Trim(CodeBox.Text) & " "
        IvTopRec0.IDay0 = Trim(DayBox.Text)
        IvTopRec0.IMonth0 = Trim(MonBox.Text)
        IvTopRec0.IYear0 = Trim(YearBox.Text)
        IvTopRec0.crdate0 = Mid(Trim(CrDateBox.Text), 7, 4) & Mid(Trim(CrDateBox.Text), 4, 2) & Mid(Trim(CrDateBox.Text), 1, 2)
        IvTopRec0.md0 = Trim(AgeBox.Text)
        ' The term is zero-padded to two digits: "7" becomes "07", and non-numeric text becomes
        ' "00".
        IvTopRec0.term0 = Format(Val(TermBox.Text), "00")
        IvTopRec0.Staff0 = Trim(StaffBox.Text) & " "

        If Val(CompSetup0.Oround0) = 1 Then
            IvTopRec0.invTotal0 = Format(totsell, "0.00")
            tot = Val(IvTopRec0.invTotal0)
            ' Rounds the total to the nearest five cents from its last digit. For 12.34, rounddol
            ' is .04, so the total is 12.30 + .05 = 12.35. For 12.38 the total becomes 12.40, and
            ' for 12.32 it becomes 12.30.
            Dim rounddol As Decimal = Val(Strings.Right(IvTopRec0.invTotal0, 1)) / 100
            If rounddol < 0.03 Then tot = tot - rounddol
            If rounddol > 0.02 And rounddol < 0.08 Then tot = tot - rounddol + 0.05
            If rounddol > 0.07 Then tot = tot - rounddol + 0.1
            IvTopRec0.invTotal0 = Format(tot, "0.00")
        Else
            IvTopRec0.invTotal0 = Format(totsell, "0.00")
        End If
        IvTopRec0.PartPaid0 = Format(Val(IvTopRec0.PartPaid0), "0.00")
        IvTopRec0.LabourTot0 = Format(labourcost, "0.00")
        IvTopRec0.invtaxtot0 = Format(totTax, CF)
        IvTopRec0.ProfitXTaxTot0 = Format(totlabour, "0.00")
        IvTopRec0.locktag0 = "0"
        If YesPrintedCk.Checked = True Then IvTopRec0.printStat0 = "1" Else IvTopRec0.printStat0 = "0"
        If YesEmailedCk.Checked = True Then IvTopRec0.sentEmail0 = "1" Else IvTopRec0.sentEmail0 = "0"
        ' The checks run in order, so if several boxes are ticked the last one wins. If none is
        ' ticked, Stat0 keeps its previous letter.
        If FilledCk.Checked = True Then IvTopRec0.Stat0 = "P"
        If SuppCk.Checked = True Then IvTopRec0.Stat0 = "D"
        If OrdCk.Checked = True Then IvTopRec0.Stat0 = "N"
        If ReturnCk.Checked = True Then IvTopRec0.Stat0 = "R"
        If RetDoneCk.Checked = True Then IvTopRec0.Stat0 = "C"
        If PAck.Checked = True Then IvTopRec0.Stat0 = "Q"
    End Sub
    Private Sub calcBotLine(ByRef ivline As Integer)
        If ivline = 0 Then MsgBox(ivline)
        ' A space separates the part number and the part name only when the line has a file name.
        If Trim(ivlist0(ivline).FileName0) <> "" Then
            partbox(ivline).Text = RTrim(ivlist0(ivline).partnum0 & " " & ivlist0(ivline).partname0)
        Else
            partbox(ivline).Text = RTrim(ivlist0(ivline).partnum0 & ivlist0(ivline).partname0)
        End If
        CurrQtyRec = Val(ivlist0(ivline).CurrQtyRecv0)
        TaxPer = Val(ivlist0(ivline).tax0)

        cost = Val(ivlist0(ivline).cost0)
        tax = cost * (TaxPer / 100)
        nogst = Val(ivlist0(ivline).TaxBeforMarkup0)
        qty = Val(ivlist0(ivline).Qty0)
        ' A blank or non-numeric quantity counts as 1, while an explicit "0" stays 0.
        If qty = 0 And Trim(ivlist0(ivline).Qty0) <> "0" Then qty = 1
        ' The displayed cost includes tax for the whole quantity. A cost of 10 at 15% with
        ' quantity 2 gives (10 + 1.5) × 2 = 23.
        costbox(ivline).Text = CY & Format((cost + tax) * qty, CF)

        taxbox(ivline).Text = Trim(ivlist0(ivline).tax0)
        Qtybox(ivline).Text = Trim(ivlist0(ivline).Qty0)
        ' Totals are recalculated only when a different row is filled than last time. lastrow
        ' remembers that row, so refilling the same row skips InvReTotal.
        If ivline <> lastrow Then
            InvReTotal()
            lastrow = ivline
        End If
    End Sub

End Class
