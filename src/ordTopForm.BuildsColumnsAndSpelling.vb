' Adds a stock "build" (a kit of component parts) to the order's line list, handles clicks on the
' five 80-row line columns, and runs spell checking over the order header, line text and notes.
' addBuild loads the build's component list, keeps only the components whose stock would fall to
' or below their reorder point, and writes a header row, one row per kept component and an end row
' into ivlist0, skipping occupied rows. The column click handlers share Row and col: in mode 0
' they record the clicked cell and start edit mode, otherwise they refuse edits by order status.
' Spell checks stop as soon as the user cancels.
Partial Public Class ordTopForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column of the last clicked line cell, 1 part, 2 cost, 3 tax, 4 qty, 5 received; set just
    ''' before editBut_Click so edit mode can start in that column.
    ''' </summary>
    Dim col As Integer

    ''' <summary>
    ''' Writes the build into ivlist0 starting at the current Row and shades the grid as it goes.
    ''' Rows already holding a part number, name, nonzero cost or nonzero received quantity are
    ''' skipped, never overwritten. Needs partrec0 (the built part), FILENAME and qty to be set
    ''' before the call.
    ''' </summary>
    Private Sub addBuild()
        Dim CurrQty As Decimal
        Dim t As Integer

        ' The built part's number, trimmed and upper-cased, stored in the shared buildpart.
        buildpart = UCase(Trim(partrec0.partnum0))
        ' The build file is named from the stock file and the part's record number, e.g. FILENAME
        ' "PARTS" and record " 12" give "PARTS-12.Bld".
        bldfile = FILENAME & "-" & Trim(partrec0.recordNum0) & ".Bld"

        ' Fills the component list PartBuild0 and its last index buildendi; index 0 stands for the
        ' build itself, so components start at 1.
        rwmod.Loadbuild(bldfile, buildendi, buildln)
        ' Pass 0 writes the ">BUILD FOR<" header row; each later pass handles one component.
        For I = 0 To buildendi
            If I > 0 Then
                ' Record number of the component in the stock file; Val gives 0 for blank or
                ' non-numeric text.
                t = Val(PartBuild0(I).Partfilenum0)
                ' Reads that component's stock record; the test below reads Buildrec0 after this
                ' load.
                rwmod.loadone(FILENAME & ".Pbf", 0, t, 25, 416)

                ' A component is added only if stock plus on-order minus what this build uses is
                ' at or below its reorder point. Example: stock 10, on order 2, 3 per build, qty 4
                ' gives 10 + 2 - 12 = 0; with reorder at 5 it is added with quantity 12, with
                ' reorder at -1 it is skipped.
                If Val(Buildrec0.Stock0) + Val(Buildrec0.OnOrder0) - (Val(PartBuild0(I).PartQty0) * qty) <= Val(Buildrec0.ReOrderAt0) Then
                    CurrQty = Val(PartBuild0(I).PartQty0) * qty
                Else
                    ' Skipped components use no row, so rows stay contiguous.
                    Continue For
                End If
            End If
            '---CHECK FOR FIRST BLANK LINE
            If (Trim(ivlist0(Row).partnum0) <> "" Or Trim(ivlist0(Row).partname0) <> "" Or Val(ivlist0(Row).cost0) <> 0 Or Val(ivlist0(Row).CurrQtyRecv0) <> 0) Then
70:             If Row < 80 Then
                    ' The row being left is greyed and the new row's part box turned white,
                    ' marking the new row as current.
                    partbox(Row).BackColor = RGB(240, 240, 240)
                    costbox(Row).BackColor = RGB(240, 240, 240)
                    taxbox(Row).BackColor = RGB(240, 240, 240)
                    Qtybox(Row).BackColor = RGB(240, 240, 240)
                    recvbox(Row).BackColor = RGB(240, 240, 240)
                    Row = Row + 1
                    partbox(Row).BackColor = Color.White
                    costbox(Row).BackColor = RGB(240, 240, 240)
                    taxbox(Row).BackColor = RGB(240, 240, 240)
                    Qtybox(Row).BackColor = RGB(240, 240, 240)
                    recvbox(Row).BackColor = RGB(240, 240, 240)
                Else
                    ' Reached only when row 80 is still occupied; the build stops part way, with
                    ' no end row and no re-total.
                    MsgBox("MILELOR did not find a blank line on this Order or Order full")
                    editBut_Click(Nothing, Nothing)
                    Exit Sub
                End If
                ' Keeps advancing until an empty row is found or row 80 is passed.
                If Trim(ivlist0(Row).partnum0) <> "" Or Trim(ivlist0(Row).partname0) <> "" Or Val(ivlist0(Row).cost0) <> 0 Or Val(ivlist0(Row).CurrQtyRecv0) <> 0 Then GoTo 70
            End If
            '---CLEAN LINE
            ordModule.cleanInvline(ivlist0(Row))
            ' The header row has no cost, tax or quantities, so it adds nothing to the order
            ' total; only bin and TaxBeforMarkup come from Buildrec0 as it stands at this point.
            If I = 0 Then
                ivlist0(Row).recordNum0 = Space(5)
                ivlist0(Row).linkQty0 = Space(6)
                ivlist0(Row).bin0 = Trim(Buildrec0.bin0).PadRight(6)
                ivlist0(Row).FileName0 = Space(8)
                ivlist0(Row).Qty0 = Space(6)
                ivlist0(Row).partnum0 = partrec0.partnum0.PadRight(15)
                ' The text markers ">BUILD FOR<" and ">BUILD END<" enclose the component rows;
                ' both carry the built part's number.
                ivlist0(Row).partname0 = ">BUILD FOR< " & Trim(partrec0.partname0) & "--------------------------"
                ivlist0(Row).Points0 = Space(1)
                ivlist0(Row).cost0 = Space(10)
                ivlist0(Row).tax0 = Space(4)
                ivlist0(Row).CurrQtyRecv0 = Space(10)
                ivlist0(Row).TotQtyRecv0 = Space(10)
                ivlist0(Row).TaxBeforMarkup0 = Trim(Buildrec0.TaxBeforMarkup0)
            Else
                ' Component rows keep the record number and FILENAME, linking the line back to the
                ' stock file.
                ivlist0(Row).recordNum0 = Trim(Buildrec0.recordNum0).PadRight(6)
                ivlist0(Row).linkQty0 = Space(6)
                ivlist0(Row).bin0 = Trim(Buildrec0.bin0).PadRight(6)
                ivlist0(Row).FileName0 = FILENAME.PadRight(8)
                ' PadRight only pads, so a quantity string longer than six characters is kept
                ' whole.
                ivlist0(Row).Qty0 = CurrQty.ToString.PadRight(6)
                ' With a catalog number, it supplies the part number and the start of the name
                ' instead of the stock part number.
                If Trim(Buildrec0.catalogNum0) <> "" Then
                    ' The catalog number is padded to 20; characters 1 to 15 become the part
                    ' number and 16 to 20 lead the name. For "ABCDEFGHIJKLMNOPQ" the part number
                    ' is "ABCDEFGHIJKLMNO" and the name starts with "PQ".
                    ivlist0(Row).partnum0 = Mid(Buildrec0.catalogNum0.PadRight(20), 1, 15)
                    ivlist0(Row).partname0 = Trim(Trim(Mid(Buildrec0.catalogNum0.PadRight(20), 16, 20) & "  " & Trim(Buildrec0.partname0))).PadRight(45)
                Else
                    ' Without a catalog number the stock part number and name are used, padded to
                    ' widths 15 and 45.
                    ivlist0(Row).partnum0 = Trim(Buildrec0.partnum0).PadRight(15)
                    ivlist0(Row).partname0 = Trim(Buildrec0.partname0).PadRight(45)
                End If
                ivlist0(Row).Points0 = Space(1)
                ' Cost is the component's buy price, copied as stored without reformatting.
                ivlist0(Row).cost0 = Buildrec0.buy0
                ivlist0(Row).tax0 = Buildrec0.tax0
                ivlist0(Row).CurrQtyRecv0 = Space(10)
                ivlist0(Row).TotQtyRecv0 = Space(10)
                ivlist0(Row).TaxBeforMarkup0 = Trim(Buildrec0.TaxBeforMarkup0)
            End If

71:         If Row < 80 Then
                ' After each written row, the same shading step moves Row to the next line.
                partbox(Row).BackColor = RGB(240, 240, 240)
                costbox(Row).BackColor = RGB(240, 240, 240)
                taxbox(Row).BackColor = RGB(240, 240, 240)
                Qtybox(Row).BackColor = RGB(240, 240, 240)
                recvbox(Row).BackColor = RGB(240, 240, 240)
                Row = Row + 1
                partbox(Row).BackColor = Color.White
                costbox(Row).BackColor = RGB(240, 240, 240)
                taxbox(Row).BackColor = RGB(240, 240, 240)
                Qtybox(Row).BackColor = RGB(240, 240, 240)
                recvbox(Row).BackColor = RGB(240, 240, 240)
            Else
                ' Running past row 80 here ends edit entry and exits without the end row, total or
                ' sound.
                editBut_Click(Nothing, Nothing)
                Exit Sub
            End If
            ' Occupied rows after the one just written are skipped so the next write lands on an
            ' empty row.
            If Trim(ivlist0(Row).partnum0) <> "" Or Trim(ivlist0(Row).partname0) <> "" Or Val(ivlist0(Row).cost0) <> 0 Or Val(ivlist0(Row).CurrQtyRecv0) <> 0 Then GoTo 71
        Next
        ' After the loop, Row is an empty row that receives the ">BUILD END<" marker row.
        ivlist0(Row).recordNum0 = Space(5)
        ivlist0(Row).linkQty0 = Space(6)
        ivlist0(Row).bin0 = Space(6)
        ivlist0(Row).FileName0 = Space(8)
        ivlist0(Row).Qty0 = Space(6)
        ivlist0(Row).partnum0 = partrec0.partnum0.PadRight(15)
        ivlist0(Row).partname0 = ">BUILD END<----------------------------------"
        ivlist0(Row).Points0 = Space(1)
        ivlist0(Row).cost0 = Space(10)
        ivlist0(Row).tax0 = Space(4)
        ivlist0(Row).CurrQtyRecv0 = Space(10)
        ivlist0(Row).TotQtyRecv0 = Space(10)
        ivlist0(Row).TaxBeforMarkup0 = Trim(Buildrec0.TaxBeforMarkup0)

        '---INV. TOTAL
        InvReTotal()

        ' A completion sound plays unless the setup's sound-off flag is "1".
        If CompSetup0.Osoundoff0 <> "1" Then
            ' From here on any error, such as a missing sound file, is ignored until the sub ends.
            On Error Resume Next
            Dim objSoundPlayer As New System.Media.SoundPlayer("posdone.wav")
            objSoundPlayer.Play()
        End If
    End Sub

    ''' <summary>
    ''' Shows the return button and sets the edit button panel height to 50.
    ''' </summary>
    Private Sub VTotBut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles VTotBut.Click
        EditButPanel.Height = 50
        ReturnBut.Visible = True
        ReturnBut.FlatAppearance.BorderColor = Color.DarkSeaGreen
        ReturnBut.FlatAppearance.MouseDownBackColor = Color.LimeGreen
    End Sub

    ''' <summary>
    ''' Shared by all 80 part-column boxes; each box's Tag holds its row number.
    ''' </summary>
    Private Sub partCol_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox1.MouseClick, TextBox40.MouseClick, TextBox21.MouseClick, TextBox22.MouseClick, TextBox23.MouseClick, TextBox24.MouseClick, TextBox25.MouseClick, TextBox26.MouseClick, _
                TextBox27.MouseClick, TextBox28.MouseClick, TextBox29.MouseClick, TextBox30.MouseClick, TextBox31.MouseClick, TextBox32.MouseClick, TextBox33.MouseClick, TextBox34.MouseClick, TextBox35.MouseClick, TextBox36.MouseClick, TextBox37.MouseClick, _
                TextBox38.MouseClick, TextBox39.MouseClick, TextBox41.MouseClick, TextBox42.MouseClick, TextBox43.MouseClick, TextBox44.MouseClick, TextBox45.MouseClick, TextBox46.MouseClick, TextBox47.MouseClick, TextBox48.MouseClick, TextBox49.MouseClick, _
                TextBox50.MouseClick, TextBox51.MouseClick, TextBox52.MouseClick, TextBox53.MouseClick, TextBox54.MouseClick, TextBox55.MouseClick, TextBox56.MouseClick, TextBox57.MouseClick, TextBox58.MouseClick, TextBox59.MouseClick, TextBox60.MouseClick, _
                TextBox61.MouseClick, TextBox62.MouseClick, TextBox63.MouseClick, TextBox64.MouseClick, TextBox65.MouseClick, TextBox66.MouseClick, TextBox67.MouseClick, TextBox68.MouseClick, TextBox69.MouseClick, TextBox70.MouseClick, TextBox71.MouseClick, _
                TextBox72.MouseClick, TextBox73.MouseClick, TextBox74.MouseClick, TextBox75.MouseClick, TextBox76.MouseClick, TextBox77.MouseClick, TextBox78.MouseClick, TextBox79.MouseClick, TextBox80.MouseClick, TextBox20.MouseClick, TextBox19.MouseClick, _
                TextBox18.MouseClick, TextBox17.MouseClick, TextBox16.MouseClick, TextBox15.MouseClick, TextBox14.MouseClick, TextBox13.MouseClick, TextBox12.MouseClick, TextBox11.MouseClick, TextBox10.MouseClick, TextBox9.MouseClick, TextBox8.MouseClick, _
                TextBox7.MouseClick, TextBox6.MouseClick, TextBox5.MouseClick, TextBox4.MouseClick, TextBox3.MouseClick, TextBox2.MouseClick

        ' In mode 0 a click picks the cell and starts editing. In other modes, filled ("P"),
        ' credited ("C") and supplied ("D") orders are refused with a message, and any other
        ' status only selects the box.
        If InvMode = 0 Then
            Beep()
            ' Val gives 0 for a missing or non-numeric Tag.
            Row = Val(sender.tag)
            col = 1
            ' Row and col are set first so editBut_Click sees the clicked cell.
            editBut_Click(sender, e)

        ElseIf IvTopRec0.Stat0 = "P" And InvMode > 0 Then
            Beep()
            MsgBox("Parts on Filled Orders can not be changed." + vbCr + "To Edit, change Order Status to Not Filled", MsgBoxStyle.Critical, "Edit Order Bottom")

        ElseIf IvTopRec0.Stat0 = "C" And InvMode > 0 Then
            Beep()
            MsgBox("Parts on Credited Returns can not be changed." + vbCr + "To Edit, change Order Status to Not Filled", MsgBoxStyle.Critical, "Edit Order Bottom")

        ElseIf IvTopRec0.Stat0 = "D" And InvMode > 0 Then
            Beep()
            MsgBox("Parts on Supplied Orders can not be changed." + vbCr + "To Edit, change Order Status to [Ordered Parts]'", MsgBoxStyle.Critical, "Edit Order Bottom")

        Else
            ' Only the part column selects the box in this case; the other columns do nothing
            ' here.
            sender.select()
        End If
    End Sub
  ''' <summary>
  ''' Same rule as the part column but sets col 2 and has no selecting branch; its "P" message
  ''' speaks of paid orders.
  ''' </summary>
  Private Sub costcol_Mouseclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox81.MouseClick, TextBox120.MouseClick, TextBox101.MouseClick, TextBox102.MouseClick, TextBox103.MouseClick, TextBox104.MouseClick, TextBox105.MouseClick, _
                TextBox106.MouseClick, TextBox107.MouseClick, TextBox108.MouseClick, TextBox109.MouseClick, TextBox110.MouseClick, TextBox111.MouseClick, TextBox112.MouseClick, TextBox113.MouseClick, TextBox114.MouseClick, TextBox115.MouseClick, _
                TextBox137.MouseClick, TextBox138.MouseClick, TextBox139.MouseClick, TextBox140.MouseClick, TextBox141.MouseClick, TextBox142.MouseClick, TextBox143.MouseClick, TextBox144.MouseClick, TextBox145.MouseClick, TextBox146.MouseClick, _
                TextBox147.MouseClick, TextBox148.MouseClick, TextBox149.MouseClick, TextBox150.MouseClick, TextBox151.MouseClick, TextBox152.MouseClick, TextBox153.MouseClick, TextBox154.MouseClick, TextBox155.MouseClick, TextBox156.MouseClick, _
                TextBox157.MouseClick, TextBox158.MouseClick, TextBox159.MouseClick, TextBox160.MouseClick, TextBox92.MouseClick, TextBox93.MouseClick, TextBox94.MouseClick, TextBox95.MouseClick, TextBox96.MouseClick, TextBox97.MouseClick, _
                TextBox98.MouseClick, TextBox99.MouseClick, TextBox100.MouseClick, TextBox86.MouseClick, TextBox87.MouseClick, TextBox88.MouseClick, TextBox89.MouseClick, TextBox90.MouseClick, TextBox91.MouseClick, TextBox84.MouseClick, _
                TextBox85.MouseClick, TextBox83.MouseClick, TextBox82.MouseClick, TextBox116.MouseClick, TextBox117.MouseClick, TextBox118.MouseClick, TextBox119.MouseClick, TextBox121.MouseClick, TextBox122.MouseClick, TextBox123.MouseClick, TextBox124.MouseClick, TextBox125.MouseClick, TextBox126.MouseClick, TextBox127.MouseClick, TextBox128.MouseClick, TextBox129.MouseClick, TextBox130.MouseClick, TextBox131.MouseClick, TextBox132.MouseClick, TextBox133.MouseClick, TextBox134.MouseClick, TextBox135.MouseClick, TextBox136.MouseClick

        ' Any status other than P, C or D with a nonzero mode makes the click do nothing.
        If InvMode = 0 Then
            Beep()
            Row = Val(sender.tag)
            col = 2
            editBut_Click(sender, e)

        ElseIf IvTopRec0.Stat0 = "P" And InvMode > 0 Then
            Beep()
            MsgBox("Parts on Paid Orders can not be changed." + vbCr + "To Edit, change Order Status to Not Paid", MsgBoxStyle.Critical, "Edit Order Bottom")

        ElseIf IvTopRec0.Stat0 = "C" And InvMode > 0 Then
            Beep()
            MsgBox("Parts on Credited Returns can not be changed." + vbCr + "To Edit, change Order Status to Not Filled", MsgBoxStyle.Critical, "Edit Order Bottom")

        ElseIf IvTopRec0.Stat0 = "D" And InvMode > 0 Then
            Beep()
            MsgBox("Parts on Supplied Orders can not be changed." + vbCr + "To Edit, change Order Status to [Ordered Parts]'", MsgBoxStyle.Critical, "Edit Order Bottom")
        End If
    End Sub
    ''' <summary>
    ''' Tax column version of the same handler, setting col 3.
    ''' </summary>
    Private Sub taxCol_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox161.MouseClick, TextBox181.MouseClick, TextBox182.MouseClick, TextBox183.MouseClick, TextBox184.MouseClick, TextBox185.MouseClick, TextBox186.MouseClick, _
                TextBox187.MouseClick, TextBox188.MouseClick, TextBox189.MouseClick, TextBox190.MouseClick, TextBox191.MouseClick, TextBox192.MouseClick, TextBox193.MouseClick, TextBox194.MouseClick, TextBox195.MouseClick, TextBox196.MouseClick, _
                TextBox197.MouseClick, TextBox198.MouseClick, TextBox199.MouseClick, TextBox200.MouseClick, TextBox201.MouseClick, TextBox202.MouseClick, TextBox203.MouseClick, TextBox204.MouseClick, TextBox205.MouseClick, TextBox206.MouseClick, _
                TextBox207.MouseClick, TextBox208.MouseClick, TextBox209.MouseClick, TextBox210.MouseClick, TextBox211.MouseClick, TextBox212.MouseClick, TextBox213.MouseClick, TextBox214.MouseClick, TextBox215.MouseClick, TextBox216.MouseClick, _
                TextBox217.MouseClick, TextBox218.MouseClick, TextBox219.MouseClick, TextBox220.MouseClick, TextBox224.MouseClick, TextBox225.MouseClick, TextBox226.MouseClick, TextBox227.MouseClick, TextBox228.MouseClick, TextBox229.MouseClick, _
                TextBox230.MouseClick, TextBox231.MouseClick, TextBox232.MouseClick, TextBox233.MouseClick, TextBox234.MouseClick, TextBox235.MouseClick, TextBox236.MouseClick, TextBox237.MouseClick, TextBox238.MouseClick, TextBox239.MouseClick, _
                TextBox240.MouseClick, TextBox221.MouseClick, TextBox222.MouseClick, TextBox223.MouseClick, TextBox162.MouseClick, TextBox163.MouseClick, TextBox164.MouseClick, TextBox165.MouseClick, TextBox166.MouseClick, TextBox167.MouseClick, _
                TextBox168.MouseClick, TextBox169.MouseClick, TextBox170.MouseClick, TextBox171.MouseClick, TextBox172.MouseClick, TextBox173.MouseClick, TextBox174.MouseClick, TextBox175.MouseClick, TextBox176.MouseClick, TextBox177.MouseClick, _
                TextBox178.MouseClick, TextBox179.MouseClick, TextBox180.MouseClick

        If InvMode = 0 Then
            Beep()
            Row = Val(sender.tag)
            col = 3
            editBut_Click(sender, e)

        ElseIf IvTopRec0.Stat0 = "P" And InvMode > 0 Then
            Beep()
            MsgBox("Parts on Paid Orders can not be changed." + vbCr + "To Edit, change Order Status to Not Paid", MsgBoxStyle.Critical, "Edit Order Bottom")

        ElseIf IvTopRec0.Stat0 = "C" And InvMode > 0 Then
            Beep()
            MsgBox("Parts on Credited Returns can not be changed." + vbCr + "To Edit, change Order Status to Not Filled", MsgBoxStyle.Critical, "Edit Order Bottom")

        ElseIf IvTopRec0.Stat0 = "D" And InvMode > 0 Then
            Beep()
            MsgBox("Parts on Supplied Orders can not be changed." + vbCr + "To Edit, change Order Status to [Ordered Parts]'", MsgBoxStyle.Critical, "Edit Order Bottom")
        End If
    End Sub
    ''' <summary>
    ''' Quantity column version, setting col 4.
    ''' </summary>
    Private Sub qtyCol_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox241.MouseClick, TextBox261.MouseClick, TextBox262.MouseClick, TextBox263.MouseClick, TextBox264.MouseClick, TextBox265.MouseClick, TextBox266.MouseClick, _
                TextBox267.MouseClick, TextBox268.MouseClick, TextBox269.MouseClick, TextBox270.MouseClick, TextBox271.MouseClick, TextBox272.MouseClick, TextBox273.MouseClick, TextBox274.MouseClick, TextBox275.MouseClick, TextBox276.MouseClick, _
                TextBox277.MouseClick, TextBox278.MouseClick, TextBox279.MouseClick, TextBox280.MouseClick, TextBox281.MouseClick, TextBox282.MouseClick, TextBox283.MouseClick, TextBox284.MouseClick, TextBox285.MouseClick, TextBox286.MouseClick, _
                TextBox287.MouseClick, TextBox288.MouseClick, TextBox289.MouseClick, TextBox290.MouseClick, TextBox291.MouseClick, TextBox292.MouseClick, TextBox293.MouseClick, TextBox294.MouseClick, TextBox295.MouseClick, TextBox296.MouseClick, _
                TextBox297.MouseClick, TextBox298.MouseClick, TextBox299.MouseClick, TextBox300.MouseClick, TextBox301.MouseClick, TextBox302.MouseClick, TextBox303.MouseClick, TextBox304.MouseClick, TextBox305.MouseClick, TextBox306.MouseClick, _
                TextBox307.MouseClick, TextBox308.MouseClick, TextBox309.MouseClick, TextBox310.MouseClick, TextBox311.MouseClick, TextBox312.MouseClick, TextBox313.MouseClick, TextBox314.MouseClick, TextBox315.MouseClick, TextBox316.MouseClick, _
                TextBox317.MouseClick, TextBox318.MouseClick, TextBox319.MouseClick, TextBox320.MouseClick, TextBox242.MouseClick, TextBox243.MouseClick, TextBox244.MouseClick, TextBox245.MouseClick, TextBox246.MouseClick, TextBox247.MouseClick, _
                TextBox248.MouseClick, TextBox249.MouseClick, TextBox250.MouseClick, TextBox251.MouseClick, TextBox252.MouseClick, TextBox253.MouseClick, TextBox254.MouseClick, TextBox255.MouseClick, TextBox256.MouseClick, TextBox257.MouseClick, _
                TextBox258.MouseClick, TextBox259.MouseClick, TextBox260.MouseClick

        If InvMode = 0 Then
            Beep()
            Row = Val(sender.tag)
            col = 4
            editBut_Click(sender, e)

        ElseIf IvTopRec0.Stat0 = "P" And InvMode > 0 Then
            Beep()
            MsgBox("Parts on Paid Orders can not be changed." + vbCr + "To Edit, change Order Status to Not Paid", MsgBoxStyle.Critical, "Edit Order Bottom")

        ElseIf IvTopRec0.Stat0 = "C" And InvMode > 0 Then
            Beep()
            MsgBox("Parts on Credited Returns can not be changed." + vbCr + "To Edit, change Order Status to Not Filled", MsgBoxStyle.Critical, "Edit Order Bottom")

        ElseIf IvTopRec0.Stat0 = "D" And InvMode > 0 Then
            Beep()
            MsgBox("Parts on Supplied Orders can not be changed." + vbCr + "To Edit, change Order Status to [Ordered Parts]'", MsgBoxStyle.Critical, "Edit Order Bottom")
        End If
    End Sub
  ''' <summary>
  ''' Received column version, setting col 5.
  ''' </summary>
  Private Sub receivedCol_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox321.MouseClick, TextBox361.MouseClick, TextBox362.MouseClick, TextBox363.MouseClick, TextBox364.MouseClick, TextBox365.MouseClick, TextBox366.MouseClick, _
                TextBox367.MouseClick, TextBox368.MouseClick, TextBox369.MouseClick, TextBox370.MouseClick, TextBox371.MouseClick, TextBox372.MouseClick, TextBox373.MouseClick, TextBox374.MouseClick, TextBox375.MouseClick, TextBox376.MouseClick, _
                TextBox377.MouseClick, TextBox378.MouseClick, TextBox379.MouseClick, TextBox380.MouseClick, TextBox341.MouseClick, TextBox342.MouseClick, TextBox343.MouseClick, TextBox344.MouseClick, TextBox345.MouseClick, TextBox346.MouseClick, _
                TextBox347.MouseClick, TextBox348.MouseClick, TextBox349.MouseClick, TextBox350.MouseClick, TextBox351.MouseClick, TextBox352.MouseClick, TextBox353.MouseClick, TextBox354.MouseClick, TextBox355.MouseClick, TextBox356.MouseClick, _
                TextBox357.MouseClick, TextBox358.MouseClick, TextBox359.MouseClick, TextBox360.MouseClick, TextBox381.MouseClick, TextBox382.MouseClick, TextBox383.MouseClick, TextBox384.MouseClick, TextBox385.MouseClick, TextBox386.MouseClick, _
                TextBox387.MouseClick, TextBox388.MouseClick, TextBox389.MouseClick, TextBox390.MouseClick, TextBox391.MouseClick, TextBox392.MouseClick, TextBox393.MouseClick, TextBox394.MouseClick, TextBox395.MouseClick, TextBox396.MouseClick, _
                TextBox397.MouseClick, TextBox398.MouseClick, TextBox399.MouseClick, TextBox400.MouseClick, TextBox322.MouseClick, TextBox323.MouseClick, TextBox324.MouseClick, TextBox325.MouseClick, TextBox326.MouseClick, TextBox327.MouseClick, _
                TextBox328.MouseClick, TextBox329.MouseClick, TextBox330.MouseClick, TextBox331.MouseClick, TextBox332.MouseClick, TextBox333.MouseClick, TextBox334.MouseClick, TextBox335.MouseClick, TextBox336.MouseClick, TextBox337.MouseClick, _
                TextBox338.MouseClick, TextBox339.MouseClick, TextBox340.MouseClick
        If InvMode = 0 Then
            Beep()
            Row = Val(sender.tag)
            col = 5
            editBut_Click(sender, e)

        ElseIf IvTopRec0.Stat0 = "P" And InvMode > 0 Then
            Beep()
            MsgBox("Parts on Paid Orders can not be changed." + vbCr + "To Edit, change Order Status to Not Paid", MsgBoxStyle.Critical, "Edit Order Bottom")

        ElseIf IvTopRec0.Stat0 = "C" And InvMode > 0 Then
            Beep()
            MsgBox("Parts on Credited Returns can not be changed." + vbCr + "To Edit, change Order Status to Not Filled", MsgBoxStyle.Critical, "Edit Order Bottom")

        ElseIf IvTopRec0.Stat0 = "D" And InvMode > 0 Then
            Beep()
            MsgBox("Parts on Supplied Orders can not be changed." + vbCr + "To Edit, change Order Status to [Ordered Parts]'", MsgBoxStyle.Critical, "Edit Order Bottom")
        End If
    End Sub
#Region " ~ Form Spelling Check ~ "

    ''' <summary>
    ''' Save runs before email, so the email step starts only after the save handler has run.
    ''' </summary>
    Private Sub emailsaveBut_Click(sender As Object, e As EventArgs) Handles emailsaveBut.Click
       SaveBut_Click(sender, e)
       EmailBut_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Checks the header boxes one after another, then every line row; each step checks
    ''' CancelSpelling first so a cancel stops the whole run.
    ''' </summary>
    Private Sub spellBut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles spellBut.Click

      ' CheckString returns the corrected text, which is written straight back into the box.
      namebox.Text = C1Spell1.CheckString(namebox.Text)
      If C1Spell1.CancelSpelling = True Then
         Exit Sub
      Else
         firstBox.Text = C1Spell1.CheckString(firstBox.Text)
      End If
      If C1Spell1.CancelSpelling = True Then
         Exit Sub
      Else
         contactBox.Text = C1Spell1.CheckString(contactBox.Text)
      End If
      If C1Spell1.CancelSpelling = True Then
         Exit Sub
      Else
         addBox.Text = C1Spell1.CheckString(addBox.Text)
      End If
      If C1Spell1.CancelSpelling = True Then
         Exit Sub
      Else
         CityBox.Text = C1Spell1.CheckString(CityBox.Text)
      End If

      If C1Spell1.CancelSpelling = True Then
         Exit Sub
      Else

         ' Rows 1 to 80 are checked, the same range as the grid.
         For H = 1 To 80
            ' Rows whose padded part number and name are both blank are not checked.
            If Trim(ivlist0(H).partnum0.PadRight(15) + ivlist0(H).partname0.PadRight(45)) <> "" Then
               ' Rows linked to a stock file (FileName0 set) have only the name checked, so their
               ' part number cannot be changed here.
               If Trim(ivlist0(H).FileName0) <> "" Then
                  A = ivlist0(H).partname0.PadRight(45)
               Else
                  ' For free-typed rows the part number and name are checked as one 60-character
                  ' string.
                  A = ivlist0(H).partnum0.PadRight(15) + ivlist0(H).partname0.PadRight(45)
               End If
               ' CheckString may change the length; the splits below restore the fixed widths.
               A = C1Spell1.CheckString(A)
               If Trim(ivlist0(H).FileName0) <> "" Then
                  ivlist0(H).partname0 = A.PadRight(45)
                  partbox(H).Text = RTrim(ivlist0(H).partnum0 + " " + ivlist0(H).partname0)
               Else
                  ' Characters 1 to 15 go back to the part number and 16 to 60 to the name; text
                  ' past 60 characters is dropped.
                  ivlist0(H).partnum0 = Mid(A.PadRight(60), 1, 15)
                  ivlist0(H).partname0 = Mid(A.PadRight(60), 16, 45)
                  partbox(H).Text = RTrim(ivlist0(H).partnum0 + ivlist0(H).partname0)
               End If

               ' Checked after writing, so a cancelled row still keeps whatever corrections were
               ' returned.
               If C1Spell1.CancelSpelling = True Then
                  Exit Sub
               End If

            End If
         Next H

         Dim dlgResult As System.Windows.Forms.DialogResult

         ' Reached only when every field and row was checked without a cancel.
         dlgResult = MessageBox.Show("**** SPELL CHECKING FINISHED. ****", _
            "Spelling", _
            MessageBoxButtons.OK, _
            MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
      End If
        End Sub

    ''' <summary>
    ''' Typing in the notes box is checked as the user types once it gets focus.
    ''' </summary>
    Private Sub NotesBox_Enter(sender As Object, e As EventArgs) Handles NotesBox.Enter
      C1Spell1.CheckTyping(NotesBox)
    End Sub

    ''' <summary>
    ''' Checks the whole notes text and confirms only if not cancelled.
    ''' </summary>
    Private Sub spellnoteBut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles spellnoteBut.Click

      NotesBox.Text = C1Spell1.CheckString(NotesBox.Text)
      If C1Spell1.CancelSpelling = True Then
         Exit Sub
      Else

         Dim dlgResult As System.Windows.Forms.DialogResult

         dlgResult = MessageBox.Show("**** SPELL CHECKING FINISHED. ****", _
            "Spelling", _
            MessageBoxButtons.OK, _
            MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
      End If
    End Sub


    ''' <summary>
    ''' Same as-you-type checking for the name box, and in the next handlers for first name,
    ''' contact, address and city.
    ''' </summary>
    Private Sub namebox_Enter(sender As Object, e As EventArgs) Handles namebox.Enter
      C1Spell1.CheckTyping(namebox)
    End Sub

    Private Sub firstBox_Enter(sender As Object, e As EventArgs) Handles firstBox.Enter
      C1Spell1.CheckTyping(firstBox)
    End Sub

    Private Sub contactBox_Enter(sender As Object, e As EventArgs) Handles contactBox.Enter
      C1Spell1.CheckTyping(contactBox)
    End Sub

    Private Sub addBox_Enter(sender As Object, e As EventArgs) Handles addBox.Enter
      C1Spell1.CheckTyping(addBox)
    End Sub

    Private Sub CityBox_Enter(sender As Object, e As EventArgs) Handles CityBox.Enter
      C1Spell1.CheckTyping(CityBox)
    End Sub

#End Region

End Class
