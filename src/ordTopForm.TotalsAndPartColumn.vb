Option Strict Off
Option Explicit On
Imports C1.Win.C1Spell
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports DigitalDocument
Partial Public Class ordTopForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set from the current part box's MaxLength on each key-up and used as the word-wrap trigger
    ''' length.
    ''' </summary>
    Private lentext As Integer
    ''' <summary>
    ''' These summary labels are written only at the end of InvReTotal, from its running totals.
    ''' </summary>
    Friend WithEvents OStandingLabel As System.Windows.Forms.Label
    Friend WithEvents partscostLabel As System.Windows.Forms.Label
    Friend WithEvents TaxTotLabel As System.Windows.Forms.Label
    Friend WithEvents InvTotLabel As System.Windows.Forms.Label
    Friend WithEvents PartPaidLabel As System.Windows.Forms.Label
    Friend WithEvents labCostLabel As System.Windows.Forms.Label
    Friend WithEvents ExTaxTotLabel As System.Windows.Forms.Label
    Friend WithEvents partmarkLabel As System.Windows.Forms.Label
    Friend WithEvents LabMarkLabel As System.Windows.Forms.Label
    Friend WithEvents LabSellLabel As System.Windows.Forms.Label
    Friend WithEvents partsellLabel As System.Windows.Forms.Label

    ''' <summary>
    ''' Totals are form-level, so they are zeroed first; otherwise each call would add to the
    ''' previous result.
    ''' </summary>
    Private Sub InvReTotal()
        subtot = 0 : subtax = 0 : totsell = 0 : totcost = 0 : totTax = 0
        totlabour = 0 : labourcost = 0 : totparts = 0 : Partscost = 0 : PointsTot = 0
        Dim rounddol As Decimal
        For I = 1 To 80
            ' A line's points are raised to at least the setup's points-per-dollar; Val makes
            ' blank text count as 0.
            If Val(ivlist0(I).Points0) < Val(AllSetup0.PointsPerDoll0) Then
                ivlist0(I).Points0 = Trim$(AllSetup0.PointsPerDoll0)
            End If
            TaxPer = Val(ivlist0(I).tax0)
            cost = Val(ivlist0(I).cost0)
            nogst = Val(ivlist0(I).TaxBeforMarkup0)
            ' Val gives 0 for blank or non-numeric text, so only a literal "0" keeps quantity 0;
            ' "" or "abc" becomes 1.
            qty = Val(ivlist0(I).Qty0) : If qty = 0 And Trim$(ivlist0(I).Qty0) <> "0" Then qty = 1
            ' Tax is a percentage of cost and the sell price is cost plus tax, e.g. cost 10 at 10%
            ' gives tax 1 and sell 11.
            tax = cost * (TaxPer / 100)
            sell = cost + tax
            ' Case-insensitive match within the first 11 characters; "- Freight -" typed by Ctrl+F
            ' is 11 characters long and so goes to the labour totals.
            If InStr(UCase(Mid$(ivlist0(I).partnum0, 1, 11)), "FREIGHT -") > 0 Then
                totlabour = totlabour + (sell * qty)
                labourcost = labourcost + (cost * qty)
            Else
                totparts = totparts + (sell * qty)
                Partscost = Partscost + (cost * qty)
            End If
            ' subtot and totsell both hold the tax-inclusive total, and subtax and totTax both
            ' hold the tax.
            subtot = subtot + (sell * qty)
            totsell = totsell + (sell * qty)
            totcost = totcost + (cost * qty)
            totTax = totTax + (tax * qty)
            subtax = subtax + (tax * qty)
            ' A line with an attached file name gets a space between part number and name;
            ' otherwise the two are joined directly.
            If Trim$(ivlist0(I).FileName0) <> "" Then
                partbox(I).Text = RTrim$(ivlist0(I).partnum0 & " " & ivlist0(I).partname0)
            Else
                partbox(I).Text = RTrim$(ivlist0(I).partnum0 & ivlist0(I).partname0)
            End If
            ' Shows the line total (sell times quantity), not the unit price.
            costbox(I).Text = CY & Format$(sell * qty, CF)
            taxbox(I).Text = Trim$(ivlist0(I).tax0)
            Qtybox(I).Text = Trim$(ivlist0(I).Qty0)
            ' If "ALL" is entered, or current plus earlier received is nonzero, the box shows
            ' "ALL" or that sum. It turns green only when something was received this time.
            If Val(ivlist0(I).CurrQtyRecv0) + Val(ivlist0(I).TotQtyRecv0) <> 0 Or UCase(Trim$(ivlist0(I).CurrQtyRecv0)) = "ALL" Then
                If UCase(Trim$(ivlist0(I).CurrQtyRecv0)) = "ALL" Then recvbox(I).Text = "ALL" Else recvbox(I).Text = Val(ivlist0(I).CurrQtyRecv0) + Val(ivlist0(I).TotQtyRecv0)
                If Val(ivlist0(I).CurrQtyRecv0) <> 0 Or UCase(Trim$(ivlist0(I).CurrQtyRecv0)) = "ALL" Then
                    recvbox(I).ForeColor = Color.Green
                Else
                    recvbox(I).ForeColor = Color.Black
                End If
            Else
                recvbox(I).Text = Trim$(ivlist0(I).CurrQtyRecv0)
                recvbox(I).ForeColor = Color.Black
            End If
            ' Later lines overwrite this, so PageLen0 ends as the highest line holding a part
            ' number, name, received quantity or cost.
            If Trim$(ivlist0(I).partnum0) <> "" Or Trim$(ivlist0(I).partname0) <> "" Or Val(ivlist0(I).CurrQtyRecv0) <> 0 Or Val(ivlist0(I).cost0) <> 0 Then IvTopRec0.PageLen0 = I
            ' Record number must match exactly, while cost, received and quantity are compared as
            ' numbers, so "1" and "1.0" count as equal.
            If _
            IvListOrig0(I).recordNum0 <> ivlist0(I).recordNum0 Or _
            Val(IvListOrig0(I).cost0) <> Val(ivlist0(I).cost0) Or _
            Val(IvListOrig0(I).CurrQtyRecv0) <> Val(ivlist0(I).CurrQtyRecv0) Or _
            Val(IvListOrig0(I).Qty0) <> Val(ivlist0(I).Qty0) Then
                ' Matches status "N" or "R". The snapshot line is passed with a final 0 and the
                ' current line with a final 1.
                If InStr("NR", IvTopRec0.Stat0) > 0 Then
                    AdjustStockAndSales(IvListOrig0(I), IvTopRec0.Stat0, 0, 0, 0)
                    AdjustStockAndSales(ivlist0(I), IvTopRec0.Stat0, 0, 0, 1)
                End If
            End If
            ' The snapshot is refreshed for every line on every pass, so a given edit reaches
            ' AdjustStockAndSales only once.
            IvListOrig0(I) = ivlist0(I)
        Next I
        ' Keeps Row at least 1 so handlers that index partbox(Row) stay in range.
        If Row = 0 Then Row = 1
        ' Rounds to 5 cents by the last cent digit: 12.32 gives 12.30, 12.36 gives 12.35, and
        ' 12.38 gives 12.40. Only invTotal0 and the outstanding label use the rounded figure;
        ' InvTotLabel shows the unrounded totsell.
        If Val(CompSetup0.Oround0) = 1 Then
            IvTopRec0.invTotal0 = Format$(totsell, "0.00")
            tot = Val(IvTopRec0.invTotal0)
            rounddol = (Val(Strings.Right(IvTopRec0.invTotal0, 1)) / 100)
            If rounddol < 0.03 Then tot = tot - rounddol
            If rounddol > 0.02 And rounddol < 0.08 Then tot = tot - rounddol + 0.05
            If rounddol > 0.07 Then tot = tot - rounddol + 0.1
            IvTopRec0.invTotal0 = Format$(tot, "0.00")
        Else
            IvTopRec0.invTotal0 = Format$(totsell, "0.00")
        End If
        ' LabourTot0 receives the labour cost total, not the labour sell total.
        IvTopRec0.LabourTot0 = Format$(labourcost, "0.00")
        IvTopRec0.invtaxtot0 = Format$(totTax, CF)
        IvTopRec0.ProfitXTaxTot0 = Format$((totlabour - labourcost) + (totparts - Partscost) - totTax, "0.00")
        ' Fix truncates toward zero, so 12.9 points are stored as 12.
        IvTopRec0.pointBAL0 = Format$(Fix(PointsTot), "0")
        Me.partscostLabel.Text = Format$(Partscost, "c")
        Me.partmarkLabel.Text = Format$(totparts - Partscost, "c")
        Me.partsellLabel.Text = Format$(totparts, "c")
        Me.labCostLabel.Text = Format$(labourcost, "c")
        Me.LabMarkLabel.Text = Format$(totlabour - labourcost, "c")
        Me.LabSellLabel.Text = Format$(totlabour, "c")
        Me.ExTaxTotLabel.Text = Format$(totsell - totTax, "c")
        Me.TaxTotLabel.Text = Format$(totTax, "c")
        Me.InvTotLabel.Text = Format$(totsell, "c")
        Me.PartPaidLabel.Text = Format$(Val(IvTopRec0.PartPaid0), "c")
        Me.OStandingLabel.Text = Format$(Val(IvTopRec0.invTotal0) - Val(IvTopRec0.PartPaid0), "c")
        ' Disabling then re-enabling restarts Timer1's 300 ms countdown, so repeated
        ' recalculations keep pushing its tick back while the stock panel is open.
        If StockPanel.Visible Then
            Timer1.Enabled = False
            Timer1.Interval = 300
            Timer1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' invreturn selects the form to show: 0, 3 or any other value gives the order form, 1 the list
    ''' form, 2 the customer form and 4 the sales form. Each named case resets invreturn to 0.
    ''' </summary>
    Private Sub FormExitBut_Click(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) _
                                      Handles FormExitBut.Click
        Dim sday As Double
        ' An open notes panel is closed through its own exit handler before leaving.
        If Notepanel.Visible Then noteexitBut_Click(Nothing, Nothing)
        If invreturn = 0 Then
            invreturn = 0
            ordform.Show()
            Me.Hide()
        ElseIf invreturn = 1 Then
            invreturn = 0

            ' When returning to the list, the header record is reloaded and the list slot is
            ' overwritten with IvTopRec0. The slot's own ArayRecNum0 is saved in Rub and restored
            ' afterwards.
            InvNumber = Val(IvAray0(listallnum).recordnum0)
            Pre = IvAray0(listallnum).IPre0

            rwmod.loadone(Pre & "OrdTop.iv4", InvEndi, InvNumber, 20, IvTopLn)
            Rub = IvAray0(listallnum).ArayRecNum0
            IvAray0(listallnum) = IvTopRec0
            IvAray0(listallnum).ArayRecNum0 = Rub
            If IvAray0(listallnum).Stat0 = "N" Or IvAray0(listallnum).Stat0 = "Q" Or IvAray0(listallnum).Stat0 = "R" Or IvAray0(listallnum).Stat0 = "D" Then
                ' Due day uses 360-day years and 30-day months: year 24, month 3, term 14 and day
                ' 10 give 8640+90+14+10 = 8754, and an "M" entry adds 30 instead of the day. A
                ' later todaynumber tags the entry "O".
                sday = Val(IvAray0(listallnum).IYear0) * 360 + Val(IvAray0(listallnum).IMonth0) * 30 + Val(IvAray0(listallnum).term0)
                If IvAray0(listallnum).md0 = "M" Then
                    sday = sday + 30
                Else
                    sday = sday + Val(IvAray0(listallnum).IDay0)
                End If
                If todaynumber > sday Then IvAray0(listallnum).hiretag0 = "O" Else IvAray0(listallnum).hiretag0 = " "
            End If
            listForm.Show()
            Me.Hide()
        ElseIf invreturn = 2 Then
            invreturn = 0
            custForm.Show()
            Me.Hide()
        ElseIf invreturn = 3 Or invreturn = 0 Then
            invreturn = 0
            ordform.Show()
            Me.Hide()
        ElseIf invreturn = 4 Then
            invreturn = 0
            salesForm.Show()
            Me.Hide()
        Else
            ordform.Show()
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Shared by all 80 part boxes; Row names the line being edited. Editing is ignored in InvMode
    ''' 0 or when status is P, D or C.
    ''' </summary>
    Private Sub partCol_KeyDown(ByVal sender As Object, _
                                      ByVal e As System.Windows.Forms.KeyEventArgs) _
                                      Handles TextBox21.KeyDown, TextBox22.KeyDown, _
                                       TextBox23.KeyDown, TextBox24.KeyDown, TextBox25.KeyDown, TextBox26.KeyDown, _
                                     TextBox27.KeyDown, TextBox28.KeyDown, TextBox29.KeyDown, TextBox30.KeyDown, _
                                      TextBox31.KeyDown, TextBox32.KeyDown, TextBox33.KeyDown, TextBox34.KeyDown, _
                                      TextBox35.KeyDown, TextBox36.KeyDown, TextBox37.KeyDown, TextBox38.KeyDown, _
                                      TextBox39.KeyDown, TextBox40.KeyDown, TextBox41.KeyDown, TextBox42.KeyDown, _
                                      TextBox43.KeyDown, TextBox44.KeyDown, TextBox45.KeyDown, TextBox46.KeyDown, _
                                      TextBox47.KeyDown, TextBox48.KeyDown, TextBox49.KeyDown, TextBox50.KeyDown, _
                                     TextBox51.KeyDown, TextBox52.KeyDown, TextBox53.KeyDown, TextBox54.KeyDown, _
                                     TextBox55.KeyDown, TextBox56.KeyDown, TextBox57.KeyDown, TextBox58.KeyDown, _
                                       TextBox59.KeyDown, TextBox60.KeyDown, TextBox61.KeyDown, TextBox62.KeyDown, _
                                       TextBox63.KeyDown, TextBox64.KeyDown, TextBox65.KeyDown, TextBox66.KeyDown, _
                                       TextBox67.KeyDown, TextBox68.KeyDown, TextBox69.KeyDown, TextBox70.KeyDown, _
                                   TextBox71.KeyDown, TextBox72.KeyDown, TextBox73.KeyDown, TextBox74.KeyDown, _
                                      TextBox75.KeyDown, TextBox76.KeyDown, TextBox77.KeyDown, TextBox78.KeyDown, _
                                      TextBox79.KeyDown, TextBox80.KeyDown, _
                                        TextBox2.KeyDown, TextBox3.KeyDown, _
                                      TextBox4.KeyDown, TextBox5.KeyDown, TextBox6.KeyDown, _
                                     TextBox7.KeyDown, TextBox8.KeyDown, TextBox9.KeyDown, _
                                     TextBox10.KeyDown, TextBox11.KeyDown, TextBox12.KeyDown, _
                                     TextBox13.KeyDown, TextBox14.KeyDown, TextBox15.KeyDown, _
                                     TextBox16.KeyDown, TextBox17.KeyDown, TextBox18.KeyDown, _
                                     TextBox19.KeyDown, TextBox20.KeyDown, TextBox1.KeyDown
        If InvMode = 0 Or IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "D" Or IvTopRec0.Stat0 = "C" Then Exit Sub
        ' Enter is swallowed and focus moves on in tab order.
        If e.KeyData = Keys.Enter Then e.SuppressKeyPress = True : Me.SelectNextControl(sender, True, True, True, True)

        If e.KeyData = Keys.Down Then
            e.SuppressKeyPress = True
            If Row < 80 Then partbox(Row + 1).Focus()
        End If
        If e.KeyData = Keys.Up Then
            e.SuppressKeyPress = True
            If Row > 1 Then partbox(Row - 1).Focus()
        End If
        ' PageDown jumps to the last row of the current 20-line block, or the next block's last
        ' row if already there, e.g. row 20 goes to 40.
        If e.KeyData = Keys.PageDown Then
            e.SuppressKeyPress = True
            If Row < 20 Then partbox(20).Focus() : Exit Sub
            If Row < 40 Then partbox(40).Focus() : Exit Sub
            If Row < 60 Then partbox(60).Focus() : Exit Sub
            If Row < 80 Then partbox(80).Focus() : Exit Sub
        End If
        ' PageUp jumps to the first row of the current block, or the previous block's first row
        ' from there, e.g. row 45 goes to 41 and row 41 to 21.
        If e.KeyData = Keys.PageUp Then
            e.SuppressKeyPress = True
            If Row > 61 Then partbox(61).Focus() : Exit Sub
            If Row > 41 Then partbox(41).Focus() : Exit Sub
            If Row > 21 Then partbox(21).Focus() : Exit Sub
            If Row > 1 Then partbox(1).Focus() : Exit Sub
        End If
        ' Ctrl+B blanks the line. The box is cleared again after recalculation because InvReTotal
        ' rewrites partbox text from the line data.
        If e.Control And e.KeyCode = Keys.B Then
            e.SuppressKeyPress = True
            partbox(Row).Text = ""
            cleanInvline(ivlist0(Row))
            InvReTotal()
            calcBotLine(Row)
            partbox(Row).Text = ""
        End If
        If e.Control And e.KeyCode = Keys.Insert Then
            Dim shape As Integer
            e.SuppressKeyPress = True
            Me.editBut.Select()
            If Trim$(ivlist0(80).partnum0) <> "" Or Val(ivlist0(80).CurrQtyRecv0) <> 0 Then
                shape = MsgBox("Data on line 80 will be lost, Continue? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "INSERT LINE")
                If shape = vbNo Then Exit Sub
            End If
            partbox(Row).Text = ""
            ' Copies from the bottom up so no line is overwritten before it moves; for Row 78, 80
            ' takes 79 and then 79 takes 78. Shifting the snapshot too means moved lines trigger
            ' no stock adjustment.
            For I = 1 To 80 - Row
                ivlist0(80 - I + 1) = ivlist0(80 - I)
                IvListOrig0(80 - I + 1) = IvListOrig0(80 - I)
            Next
            cleanInvline(ivlist0(Row))
            cleanInvline(IvListOrig0(Row))
            InvReTotal()
            calcBotLine(Row)
            partbox(Row).Text = ""
            partbox(Row).Select()
        End If
        If e.Control And e.KeyCode = Keys.Delete Then
            e.SuppressKeyPress = True
            Me.editBut.Select()
            cleanInvline(ivlist0(Row))
            InvReTotal()
            For I = Row To 79
                ivlist0(I) = ivlist0(I + 1)
                IvListOrig0(I) = IvListOrig0(I + 1)
            Next
            cleanInvline(ivlist0(80))
            cleanInvline(IvListOrig0(80))
            InvReTotal()
            calcBotLine(Row)
            partbox(Row).Select()
        End If
        ' Ctrl+S opens stock selection, but only on a completely blank line.
        If e.Control And e.KeyCode = Keys.S Then
            e.SuppressKeyPress = True
            If Trim$(ivlist0(Row).partnum0) <> "" Or Trim$(ivlist0(Row).partname0) <> "" Or Val(ivlist0(Row).cost0) <> 0 Or Val(ivlist0(Row).CurrQtyRecv0) <> 0 Then MsgBox("Line Must Be Blank To Add Parts. ", MsgBoxStyle.Exclamation, "EDIT KEYS") : Exit Sub
            Call stockBut_Click(Nothing, Nothing)
        End If
        ' Ctrl+F marks a blank line as freight, which InvReTotal counts under labour.
        If e.Control And e.KeyCode = Keys.F Then
            e.SuppressKeyPress = True
            If Trim$(ivlist0(Row).partnum0) <> "" Or Trim$(ivlist0(Row).partname0) <> "" Or Val(ivlist0(Row).cost0) <> 0 Or Val(ivlist0(Row).CurrQtyRecv0) <> 0 Then MsgBox("You can not do this control function on a line that is already used. ", MsgBoxStyle.Exclamation, "EDIT KEYS") : Exit Sub
            partbox(Row).AppendText("- Freight -")
        End If
    End Sub

    ''' <summary>
    ''' Word wrap runs when wordRAP0 is "1" and the box is at MaxLength. The released key must match
    ''' the last character, Row must be below 80 and the next line must be blank; otherwise it
    ''' beeps.
    ''' </summary>
    Private Sub partCol_Keyup(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.KeyEventArgs) _
                                    Handles TextBox21.KeyUp, TextBox22.KeyUp, TextBox23.KeyUp, TextBox24.KeyUp, TextBox25.KeyUp, TextBox26.KeyUp, _
                                   TextBox27.KeyUp, TextBox28.KeyUp, TextBox29.KeyUp, TextBox30.KeyUp, TextBox31.KeyUp, TextBox32.KeyUp, TextBox33.KeyUp, TextBox34.KeyUp, _
                                   TextBox35.KeyUp, TextBox36.KeyUp, TextBox37.KeyUp, TextBox38.KeyUp, TextBox39.KeyUp, TextBox40.KeyUp, TextBox41.KeyUp, TextBox42.KeyUp, _
                                   TextBox43.KeyUp, TextBox44.KeyUp, TextBox45.KeyUp, TextBox46.KeyUp, TextBox47.KeyUp, TextBox48.KeyUp, TextBox49.KeyUp, TextBox50.KeyUp, _
                                   TextBox51.KeyUp, TextBox52.KeyUp, TextBox53.KeyUp, TextBox54.KeyUp, TextBox55.KeyUp, TextBox56.KeyUp, TextBox57.KeyUp, TextBox58.KeyUp, _
                                     TextBox59.KeyUp, TextBox60.KeyUp, TextBox61.KeyUp, TextBox62.KeyUp, TextBox63.KeyUp, TextBox64.KeyUp, TextBox65.KeyUp, TextBox66.KeyUp, _
                                     TextBox67.KeyUp, TextBox68.KeyUp, TextBox69.KeyUp, TextBox70.KeyUp, TextBox71.KeyUp, TextBox72.KeyUp, TextBox73.KeyUp, TextBox74.KeyUp, _
                                   TextBox75.KeyUp, TextBox76.KeyUp, TextBox77.KeyUp, TextBox78.KeyUp, TextBox79.KeyUp, TextBox80.KeyUp, _
                                            TextBox2.KeyUp, TextBox3.KeyUp, TextBox4.KeyUp, TextBox5.KeyUp, TextBox6.KeyUp, _
                                     TextBox7.KeyUp, TextBox8.KeyUp, TextBox9.KeyUp, TextBox10.KeyUp, TextBox11.KeyUp, TextBox12.KeyUp, _
                                     TextBox13.KeyUp, TextBox14.KeyUp, TextBox15.KeyUp, TextBox16.KeyUp, TextBox17.KeyUp, TextBox18.KeyUp, _
                                     TextBox19.KeyUp, TextBox20.KeyUp, TextBox1.KeyUp

        If InvMode = 0 Or IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "D" Or IvTopRec0.Stat0 = "C" Then Exit Sub
        lentext = partbox(Row).MaxLength
        I = partbox(Row).TextLength : If I = 0 Then Exit Sub
        If partbox(Row).TextLength > lentext - 1 And CompSetup0.wordRAP0 = "1" And Asc(UCase(Mid$(partbox(Row).Text, I, 1))) = e.KeyData And Row < 80 Then
            If Trim$(ivlist0(Row + 1).partnum0) <> "" Or Trim$(ivlist0(Row + 1).partname0) <> "" Or Val(ivlist0(Row + 1).CurrQtyRecv0) <> 0 Or Val(ivlist0(Row + 1).cost0) <> 0 Then Beep() : Exit Sub
            ' LastIndexOf is zero-based and Mid$ one-based. In "ABC DEF" the space is at 3, so Rub
            ' is Mid$(text, 5, 3) = "DEF" and the box keeps "ABC".
            I = partbox(Row).Text.LastIndexOf(" ") : If I < 0 Then Beep() : Exit Sub
            Rub = Mid$(partbox(Row).Text, I + 2, partbox(Row).TextLength - (I + 1))
            partbox(Row).Text = Mid$(partbox(Row).Text, 1, I)
            ' Row is read again after the focus move, so the carried word goes into the box Row
            ' then names. AppendText leaves the caret after it.
            If Row < 80 Then partbox(Row + 1).Focus()
            partbox(Row).Text = ""
            partbox(Row).AppendText(Rub)
        End If
    End Sub
End Class
