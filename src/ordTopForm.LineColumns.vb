' Event handlers for an order grid of 80 rows (1 to 80), each row made of part, cost, tax,
' quantity and received textboxes that are reached through the partbox, costbox, taxbox, Qtybox
' and recvbox arrays. Each box's Tag holds its row number. The shared field Row tracks the row
' being edited. Enter handlers grey out the old Row, take the new Row from the sender's Tag, and
' call InvReTotal only when the row differs from lastrow. Leave handlers write the box text back
' into fixed-width string fields of ivlist0(Row) and then call calcBotLine(Row). Every KeyDown,
' Enter and Leave handler does nothing, or makes the box read-only, while InvMode is 0 or
' IvTopRec0.Stat0 is "P", "D" or "C".
Imports Microsoft.Office.Interop

Partial Public Class ordTopForm
    Inherits System.Windows.Forms.Form

    ''event handlers for textboxes' where the
    ''PART column are edited
    ''for editing cost column
    ''for editing tax column
    ''for editing Qty column
    ''for editing QtyOut (recv) column

    ''TEMP ROW KEEPS THE TABBED SELL ON FOR DISPLAY UNITL NOT SELECTED
    Dim temprow As Integer

    ''' <summary>
    ''' Handles keys in any cost box: Return, arrows and Page keys move between rows, and an
    ''' unmodified C or X key rewrites the typed cost by subtracting the GetTaxF result. Navigation
    ''' always lands in the part column of the target row, not in the cost column.
    ''' </summary>
    Private Sub costCol_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox81.KeyDown, TextBox120.KeyDown, TextBox101.KeyDown, TextBox102.KeyDown, TextBox103.KeyDown, TextBox104.KeyDown, TextBox105.KeyDown, TextBox106.KeyDown, TextBox107.KeyDown, TextBox108.KeyDown, TextBox109.KeyDown, TextBox110.KeyDown, TextBox111.KeyDown, TextBox112.KeyDown, TextBox113.KeyDown, TextBox114.KeyDown, TextBox115.KeyDown, TextBox137.KeyDown, TextBox138.KeyDown, TextBox139.KeyDown, TextBox140.KeyDown, TextBox141.KeyDown, TextBox142.KeyDown, TextBox143.KeyDown, TextBox144.KeyDown, TextBox145.KeyDown, TextBox146.KeyDown, TextBox147.KeyDown, TextBox148.KeyDown, TextBox149.KeyDown, TextBox150.KeyDown, TextBox151.KeyDown, TextBox152.KeyDown, TextBox153.KeyDown, TextBox154.KeyDown, TextBox155.KeyDown, TextBox156.KeyDown, TextBox157.KeyDown, TextBox158.KeyDown, TextBox159.KeyDown, TextBox160.KeyDown, TextBox92.KeyDown, TextBox93.KeyDown, TextBox94.KeyDown, TextBox95.KeyDown, TextBox96.KeyDown, TextBox97.KeyDown, TextBox98.KeyDown, TextBox99.KeyDown, TextBox100.KeyDown, TextBox86.KeyDown, TextBox87.KeyDown, TextBox88.KeyDown, TextBox89.KeyDown, TextBox90.KeyDown, TextBox91.KeyDown, TextBox84.KeyDown, TextBox85.KeyDown, TextBox83.KeyDown, TextBox82.KeyDown, TextBox116.KeyDown, TextBox117.KeyDown, TextBox118.KeyDown, TextBox119.KeyDown, TextBox121.KeyDown, TextBox122.KeyDown, TextBox123.KeyDown, TextBox124.KeyDown, TextBox125.KeyDown, TextBox126.KeyDown, TextBox127.KeyDown, TextBox128.KeyDown, TextBox129.KeyDown, TextBox130.KeyDown, TextBox131.KeyDown, TextBox132.KeyDown, TextBox133.KeyDown, TextBox134.KeyDown, TextBox135.KeyDown, TextBox136.KeyDown

        ' Same lock test as every other editing handler, so no key, navigation ones included, is
        ' handled while the order is locked.
        If InvMode = 0 Or IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "D" Or IvTopRec0.Stat0 = "C" Then Exit Sub

        ' KeyData includes modifiers, so Shift+Return or Ctrl+Return does not match and passes
        ' through unhandled.
        If e.KeyData = Keys.Return Then
            ''to the last one
            Me.SelectNextControl(sender, True, True, True, True)
            ' Suppressing the key keeps the Return from reaching the textbox after focus has
            ' already moved on.
            e.SuppressKeyPress = True
        End If

        ' Down moves to the part box of the next row; at row 80 focus stays put but the key is
        ' still swallowed.
        If e.KeyData = Keys.Down Then
            ''to the last one
            If Row < 80 Then partbox(Row + 1).Focus()
            ' Suppressed so the arrow does not also move the caret inside the box being left.
            e.SuppressKeyPress = True
        End If

        ' Up mirrors Down, with row 1 as the floor.
        If e.KeyData = Keys.Up Then
            ''to the last one
            If Row > 1 Then partbox(Row - 1).Focus()
            e.SuppressKeyPress = True
        End If


        ' PageDown jumps to the last row of the current block of 20 rows, or to the end of the
        ' next block when already on a block end: Row 5 goes to 20, Row 20 goes to 40, Row 79 goes
        ' to 80.
        If e.KeyData = Keys.PageDown Then
            ' Row is set before Focus, so the part box's Enter handler sees the target row in Row
            ' before it reads the Tag.
            If Row < 20 Then
                Row = 20 : partbox(Row).Focus() : Exit Sub
            End If

            ' Reached only when Row was 20 or more, because the branch above exits.
            If Row < 40 Then
                Row = 40 : partbox(Row).Focus() : Exit Sub
            End If

            If Row < 60 Then
                Row = 60 : partbox(Row).Focus() : Exit Sub
            End If

            ' Once Row is 80, none of the four branches fire.
            If Row < 80 Then
                Row = 80 : partbox(Row).Focus() : Exit Sub
            End If
            ' Each jump branch leaves through Exit Sub before this line, so the key is suppressed
            ' only when Row is already 80 and nothing moved.
            e.SuppressKeyPress = True
        End If

        ' PageUp goes to the first row of the current block of 20, or of the previous block: Row
        ' 75 goes to 61, Row 61 goes to 41, Row 45 goes to 41, Row 21 goes to 1.
        If e.KeyData = Keys.PageUp Then
            ' Tests run from the highest threshold down, so the first match decides the target and
            ' the rest are skipped by Exit Sub.
            If Row > 61 Then Row = 61 : partbox(Row).Focus() : Exit Sub
            If Row > 41 Then Row = 41 : partbox(Row).Focus() : Exit Sub
            If Row > 21 Then Row = 21 : partbox(Row).Focus() : Exit Sub
            ' At Row 1 no test matches and control falls through to the suppression below.
            If Row > 1 Then Row = 1 : partbox(Row).Focus() : Exit Sub
            e.SuppressKeyPress = True
        End If

        ' Only the bare C or X key matches; Shift+X or Ctrl+C carry modifier bits in KeyData and
        ' are ignored. The key is suppressed at the end, so the letter never appears in the box.
        If e.KeyData = Keys.C Or e.KeyData = Keys.X Then
            ' If the row has no tax rate yet, the setup default is written into ivlist0(Row).tax0
            ' itself, so the default stays on the row even after the cost edit is abandoned.
            If Val(ivlist0(Row).tax0) = 0 Then ivlist0(Row).tax0 = Trim(AllSetup0.taxdefault0)
            ' Val reads only the leading number of the box text, so trailing characters are
            ' ignored and text with no number gives 0.
            cost = Val(costbox(Row).Text)
            TaxPer = Val(ivlist0(Row).tax0)
            ' The row's TaxBeforMarkup0 flag is passed to GetTaxF together with the rate.
            nogst = Val(ivlist0(Row).TaxBeforMarkup0)

            ' The result of GetTaxF is subtracted from the typed amount, and cost passes twice as
            ' the first two arguments. The field cost keeps this value afterward and CostCol_Leave
            ' reads it.
            cost = cost - (GetTaxF(cost, cost, TaxPer, nogst))
            ' Only the box text is changed here; ivlist0(Row).cost0 is updated later by
            ' CostCol_Leave when focus moves on.
            costbox(Row).Text = Format(cost, CF)
            ''to the last one
            Me.SelectNextControl(sender, True, True, True, True)
            ' Focus has already moved to the next tab stop, and suppression stops the typed letter
            ' from reaching any box.
            e.SuppressKeyPress = True
        End If

    End Sub
    ''' <summary>
    ''' Key handling for the tax boxes gives only the Return, arrow and Page navigation shared with
    ''' the other columns; this column has no letter shortcuts.
    ''' </summary>
    Private Sub TaxCol_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox161.KeyDown, TextBox181.KeyDown, TextBox182.KeyDown, TextBox183.KeyDown, TextBox184.KeyDown, TextBox185.KeyDown, TextBox186.KeyDown, TextBox187.KeyDown, TextBox188.KeyDown, TextBox189.KeyDown, TextBox190.KeyDown, TextBox191.KeyDown, TextBox192.KeyDown, TextBox193.KeyDown, TextBox194.KeyDown, TextBox195.KeyDown, TextBox196.KeyDown, TextBox197.KeyDown, TextBox198.KeyDown, TextBox199.KeyDown, TextBox200.KeyDown, TextBox201.KeyDown, TextBox202.KeyDown, TextBox203.KeyDown, TextBox204.KeyDown, TextBox205.KeyDown, TextBox206.KeyDown, TextBox207.KeyDown, TextBox208.KeyDown, TextBox209.KeyDown, TextBox210.KeyDown, TextBox211.KeyDown, TextBox212.KeyDown, TextBox213.KeyDown, TextBox214.KeyDown, TextBox215.KeyDown, TextBox216.KeyDown, TextBox217.KeyDown, TextBox218.KeyDown, TextBox219.KeyDown, TextBox220.KeyDown, TextBox224.KeyDown, TextBox225.KeyDown, TextBox226.KeyDown, TextBox227.KeyDown, TextBox228.KeyDown, TextBox229.KeyDown, TextBox230.KeyDown, TextBox231.KeyDown, TextBox232.KeyDown, TextBox233.KeyDown, TextBox234.KeyDown, TextBox235.KeyDown, TextBox236.KeyDown, TextBox237.KeyDown, TextBox238.KeyDown, TextBox239.KeyDown, TextBox240.KeyDown, TextBox221.KeyDown, TextBox222.KeyDown, TextBox223.KeyDown, TextBox162.KeyDown, TextBox163.KeyDown, TextBox164.KeyDown, TextBox165.KeyDown, TextBox166.KeyDown, TextBox167.KeyDown, TextBox168.KeyDown, TextBox169.KeyDown, TextBox170.KeyDown, TextBox171.KeyDown, TextBox172.KeyDown, TextBox173.KeyDown, TextBox174.KeyDown, TextBox175.KeyDown, TextBox176.KeyDown, TextBox177.KeyDown, TextBox178.KeyDown, TextBox179.KeyDown, TextBox180.KeyDown

        ' While locked, return before any navigation, as the other columns do.
        If InvMode = 0 Or IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "D" Or IvTopRec0.Stat0 = "C" Then Exit Sub

        ' Moves forward in tab order with wrap-around, because the last argument of
        ' SelectNextControl is True.
        If e.KeyData = Keys.Return Then
            ''to the last one
            Me.SelectNextControl(sender, True, True, True, True)
            e.SuppressKeyPress = True
        End If

        ' Down and Up always target the part box of the next or previous row, whatever column the
        ' key came from.
        If e.KeyData = Keys.Down Then
            ''to the last one
            If Row < 80 Then partbox(Row + 1).Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = Keys.Up Then
            ''to the last one
            If Row > 1 Then partbox(Row - 1).Focus()
            e.SuppressKeyPress = True
        End If


        ' Same block-of-20 PageDown jumps as the cost column: 1 to 19 go to 20, 20 to 39 go to 40,
        ' and so on up to 80.
        If e.KeyData = Keys.PageDown Then
            If Row < 20 Then
                Row = 20 : partbox(Row).Focus() : Exit Sub
            End If

            If Row < 40 Then
                Row = 40 : partbox(Row).Focus() : Exit Sub
            End If

            If Row < 60 Then
                Row = 60 : partbox(Row).Focus() : Exit Sub
            End If

            If Row < 80 Then
                Row = 80 : partbox(Row).Focus() : Exit Sub
            End If
            ' Runs only when Row is 80, because every jump exits before it.
            e.SuppressKeyPress = True
        End If

        ' Same PageUp thresholds as the cost column: 62 to 80 go to 61, 42 to 61 go to 41, 22 to
        ' 41 go to 21, 2 to 21 go to 1.
        If e.KeyData = Keys.PageUp Then
            If Row > 61 Then Row = 61 : partbox(Row).Focus() : Exit Sub
            If Row > 41 Then Row = 41 : partbox(Row).Focus() : Exit Sub
            If Row > 21 Then Row = 21 : partbox(Row).Focus() : Exit Sub
            If Row > 1 Then Row = 1 : partbox(Row).Focus() : Exit Sub
            e.SuppressKeyPress = True

        End If

    End Sub
    ''' <summary>
    ''' Key handling for the quantity boxes: it blocks minus signs, gives the usual navigation, and
    ''' offers two shortcuts that rewrite the quantity with a percentage (C or X adds the row's tax
    ''' rate, D takes a percentage off the received quantity).
    ''' </summary>
    Private Sub qtyCol_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox241.KeyDown, TextBox261.KeyDown, TextBox262.KeyDown, TextBox263.KeyDown, TextBox264.KeyDown, TextBox265.KeyDown, TextBox266.KeyDown, TextBox267.KeyDown, TextBox268.KeyDown, TextBox269.KeyDown, TextBox270.KeyDown, TextBox271.KeyDown, TextBox272.KeyDown, TextBox273.KeyDown, TextBox274.KeyDown, TextBox275.KeyDown, TextBox276.KeyDown, TextBox277.KeyDown, TextBox278.KeyDown, TextBox279.KeyDown, TextBox280.KeyDown, TextBox281.KeyDown, TextBox282.KeyDown, TextBox283.KeyDown, TextBox284.KeyDown, TextBox285.KeyDown, TextBox286.KeyDown, TextBox287.KeyDown, TextBox288.KeyDown, TextBox289.KeyDown, TextBox290.KeyDown, TextBox291.KeyDown, TextBox292.KeyDown, TextBox293.KeyDown, TextBox294.KeyDown, TextBox295.KeyDown, TextBox296.KeyDown, TextBox297.KeyDown, TextBox298.KeyDown, TextBox299.KeyDown, TextBox300.KeyDown, TextBox301.KeyDown, TextBox302.KeyDown, TextBox303.KeyDown, TextBox304.KeyDown, TextBox305.KeyDown, TextBox306.KeyDown, TextBox307.KeyDown, TextBox308.KeyDown, TextBox309.KeyDown, TextBox310.KeyDown, TextBox311.KeyDown, TextBox312.KeyDown, TextBox313.KeyDown, TextBox314.KeyDown, TextBox315.KeyDown, TextBox316.KeyDown, TextBox317.KeyDown, TextBox318.KeyDown, TextBox319.KeyDown, TextBox320.KeyDown, TextBox242.KeyDown, TextBox243.KeyDown, TextBox244.KeyDown, TextBox245.KeyDown, TextBox246.KeyDown, TextBox247.KeyDown, TextBox248.KeyDown, TextBox249.KeyDown, TextBox250.KeyDown, TextBox251.KeyDown, TextBox252.KeyDown, TextBox253.KeyDown, TextBox254.KeyDown, TextBox255.KeyDown, TextBox256.KeyDown, TextBox257.KeyDown, TextBox258.KeyDown, TextBox259.KeyDown, TextBox260.KeyDown

        ' While locked, return before the minus check, so no warning appears either.
        If InvMode = 0 Or IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "D" Or IvTopRec0.Stat0 = "C" Then Exit Sub


        ' KeyCode ignores modifiers, so both the main-keyboard minus and the keypad minus are
        ' caught even with Shift held.
        If e.KeyCode = Keys.OemMinus Or e.KeyCode = Keys.Subtract Then
            MsgBox("Do not use negitive numbers when Ordering." & Chr(13) & "Change the Order stat to a Return Action instead!" & Chr(13) & "For returned goods")
            Beep()
            ' The minus character is swallowed, so quantities typed here cannot start negative.
            e.SuppressKeyPress = True
        End If

        ' Handled after the minus check in the same call, though the two keys never overlap.
        If e.KeyData = Keys.Return Then
            ''to the last one
            Me.SelectNextControl(sender, True, True, True, True)
            e.SuppressKeyPress = True
        End If

        ' Down goes to the part box of Row + 1, up to row 80.
        If e.KeyData = Keys.Down Then
            ''to the last one
            If Row < 80 Then partbox(Row + 1).Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = Keys.Up Then
            ''to the last one
            If Row > 1 Then partbox(Row - 1).Focus()
            e.SuppressKeyPress = True
        End If


        ' PageDown jumps to rows 20, 40, 60 or 80, as in the other columns.
        If e.KeyData = Keys.PageDown Then
            If Row < 20 Then
                Row = 20 : partbox(Row).Focus() : Exit Sub
            End If

            If Row < 40 Then
                Row = 40 : partbox(Row).Focus() : Exit Sub
            End If

            If Row < 60 Then
                Row = 60 : partbox(Row).Focus() : Exit Sub
            End If

            If Row < 80 Then
                Row = 80 : partbox(Row).Focus() : Exit Sub
            End If
            e.SuppressKeyPress = True
        End If

        ' PageUp jumps to rows 61, 41, 21 or 1, as in the other columns.
        If e.KeyData = Keys.PageUp Then
            If Row > 61 Then Row = 61 : partbox(Row).Focus() : Exit Sub
            If Row > 41 Then Row = 41 : partbox(Row).Focus() : Exit Sub
            If Row > 21 Then Row = 21 : partbox(Row).Focus() : Exit Sub
            If Row > 1 Then Row = 1 : partbox(Row).Focus() : Exit Sub
            e.SuppressKeyPress = True
        End If
        ' Bare C or X multiplies the typed quantity by one plus the row's tax rate: quantity 10
        ' with tax0 of "10" gives 10 + 10 × 0.10 = 11.00.
        If e.KeyData = Keys.C Or e.KeyData = Keys.X Then

            ' Suppressed first, so the letter never joins the number even though the box text is
            ' replaced below.
            e.SuppressKeyPress = True
            sell = Val(Qtybox(Row).Text)
            ' A blank tax0 gives Val 0, which leaves the quantity unchanged apart from formatting.
            sell = sell + (sell * (Val(ivlist0(Row).tax0) / 100))
            ' The "0.00" format always shows two decimals, so 11 shows as "11.00".
            Qtybox(Row).Text = Format(sell, "0.00")
            ''to the last one
            Me.SelectNextControl(sender, True, True, True, True)
        ElseIf e.KeyData = Keys.D Then
            ' Bare D is the other shortcut; it reads the typed number as a percentage rather than
            ' a quantity.
            e.SuppressKeyPress = True
            ' The base comes from the stored CurrQtyRecv0 of the row, not from the box.
            sell = Val(ivlist0(Row).CurrQtyRecv0)
            ' Received 50 with 10 typed in the box gives 50 − 50 × 10 / 100 = 45.00, which
            ' replaces the typed percentage.
            sell = sell - (sell * (Val(Qtybox(Row).Text) / 100))
            ' As with C or X, only the box text changes here; nothing in this handler writes the
            ' quantity back into ivlist0.
            Qtybox(Row).Text = Format(sell, "0.00")
            ''to the last one
            Me.SelectNextControl(sender, True, True, True, True)
        End If

    End Sub
    ''' <summary>
    ''' Key handling for the received-quantity boxes: only the shared navigation keys, with Return
    ''' held back on the last row.
    ''' </summary>
    Private Sub receivedCol_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox321.KeyDown, TextBox361.KeyDown, TextBox362.KeyDown, TextBox363.KeyDown, TextBox364.KeyDown, TextBox365.KeyDown, TextBox366.KeyDown, TextBox367.KeyDown, TextBox368.KeyDown, TextBox369.KeyDown, TextBox370.KeyDown, TextBox371.KeyDown, TextBox372.KeyDown, TextBox373.KeyDown, TextBox374.KeyDown, TextBox375.KeyDown, TextBox376.KeyDown, TextBox377.KeyDown, TextBox378.KeyDown, TextBox379.KeyDown, TextBox380.KeyDown, TextBox341.KeyDown, TextBox342.KeyDown, TextBox343.KeyDown, TextBox344.KeyDown, TextBox345.KeyDown, TextBox346.KeyDown, TextBox347.KeyDown, TextBox348.KeyDown, TextBox349.KeyDown, TextBox350.KeyDown, TextBox351.KeyDown, TextBox352.KeyDown, TextBox353.KeyDown, TextBox354.KeyDown, TextBox355.KeyDown, TextBox356.KeyDown, TextBox357.KeyDown, TextBox358.KeyDown, TextBox359.KeyDown, TextBox360.KeyDown, TextBox381.KeyDown, TextBox382.KeyDown, TextBox383.KeyDown, TextBox384.KeyDown, TextBox385.KeyDown, TextBox386.KeyDown, TextBox387.KeyDown, TextBox388.KeyDown, TextBox389.KeyDown, TextBox390.KeyDown, TextBox391.KeyDown, TextBox392.KeyDown, TextBox393.KeyDown, TextBox394.KeyDown, TextBox395.KeyDown, TextBox396.KeyDown, TextBox397.KeyDown, TextBox398.KeyDown, TextBox399.KeyDown, TextBox400.KeyDown, TextBox322.KeyDown, TextBox323.KeyDown, TextBox324.KeyDown, TextBox325.KeyDown, TextBox326.KeyDown, TextBox327.KeyDown, TextBox328.KeyDown, TextBox329.KeyDown, TextBox330.KeyDown, TextBox331.KeyDown, TextBox332.KeyDown, TextBox333.KeyDown, TextBox334.KeyDown, TextBox335.KeyDown, TextBox336.KeyDown, TextBox337.KeyDown, TextBox338.KeyDown, TextBox339.KeyDown, TextBox340.KeyDown

        ' Locked orders ignore navigation here too.
        If InvMode = 0 Or IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "D" Or IvTopRec0.Stat0 = "C" Then Exit Sub

        ' Unlike the other columns, Return on row 80 does not move focus, so the tab order does
        ' not wrap past the last row from this column.
        If e.KeyData = Keys.Return Then
            ''to the last one
            If Row < 80 Then Me.SelectNextControl(sender, True, True, True, True)
            ' Suppressed even on row 80, where focus stays in place.
            e.SuppressKeyPress = True
        End If

        ' Down goes to the part box of the next row, up to row 80.
        If e.KeyData = Keys.Down Then
            ''to the last one
            If Row < 80 Then partbox(Row + 1).Focus()
            e.SuppressKeyPress = True
        End If

        If e.KeyData = Keys.Up Then
            ''to the last one
            If Row > 1 Then partbox(Row - 1).Focus()
            e.SuppressKeyPress = True
        End If


        ' PageDown to rows 20, 40, 60 or 80; each jump exits before the suppression line.
        If e.KeyData = Keys.PageDown Then
            If Row < 20 Then
                Row = 20 : partbox(Row).Focus() : Exit Sub
            End If

            If Row < 40 Then
                Row = 40 : partbox(Row).Focus() : Exit Sub
            End If

            If Row < 60 Then
                Row = 60 : partbox(Row).Focus() : Exit Sub
            End If

            If Row < 80 Then
                Row = 80 : partbox(Row).Focus() : Exit Sub
            End If
            e.SuppressKeyPress = True
        End If

        ' PageUp to rows 61, 41, 21 or 1; nothing moves on row 1.
        If e.KeyData = Keys.PageUp Then
            If Row > 61 Then Row = 61 : partbox(Row).Focus() : Exit Sub
            If Row > 41 Then Row = 41 : partbox(Row).Focus() : Exit Sub
            If Row > 21 Then Row = 21 : partbox(Row).Focus() : Exit Sub
            If Row > 1 Then Row = 1 : partbox(Row).Focus() : Exit Sub
            e.SuppressKeyPress = True
        End If

    End Sub

    ''' <summary>
    ''' Hovering any part box shows the part-column shortcut keys in helpbox, even while the order
    ''' is locked.
    ''' </summary>
    Private Sub partcol_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.MouseEnter, TextBox40.MouseEnter, TextBox21.MouseEnter, TextBox22.MouseEnter, TextBox23.MouseEnter, TextBox24.MouseEnter, TextBox25.MouseEnter, TextBox26.MouseEnter, TextBox27.MouseEnter, TextBox28.MouseEnter, TextBox29.MouseEnter, TextBox30.MouseEnter, TextBox31.MouseEnter, TextBox32.MouseEnter, TextBox33.MouseEnter, TextBox34.MouseEnter, TextBox35.MouseEnter, TextBox36.MouseEnter, TextBox37.MouseEnter, TextBox38.MouseEnter, TextBox39.MouseEnter, TextBox41.MouseEnter, TextBox42.MouseEnter, TextBox43.MouseEnter, TextBox44.MouseEnter, TextBox45.MouseEnter, TextBox46.MouseEnter, TextBox47.MouseEnter, TextBox48.MouseEnter, TextBox49.MouseEnter, TextBox50.MouseEnter, TextBox51.MouseEnter, TextBox52.MouseEnter, TextBox53.MouseEnter, TextBox54.MouseEnter, TextBox55.MouseEnter, TextBox56.MouseEnter, TextBox57.MouseEnter, TextBox58.MouseEnter, TextBox59.MouseEnter, TextBox60.MouseEnter, TextBox61.MouseEnter, TextBox62.MouseEnter, TextBox63.MouseEnter, TextBox64.MouseEnter, TextBox65.MouseEnter, TextBox66.MouseEnter, TextBox67.MouseEnter, TextBox68.MouseEnter, TextBox69.MouseEnter, TextBox70.MouseEnter, TextBox71.MouseEnter, TextBox72.MouseEnter, TextBox73.MouseEnter, TextBox74.MouseEnter, TextBox75.MouseEnter, TextBox76.MouseEnter, TextBox77.MouseEnter, TextBox78.MouseEnter, TextBox79.MouseEnter, TextBox80.MouseEnter, TextBox20.MouseEnter, TextBox19.MouseEnter, TextBox18.MouseEnter, TextBox17.MouseEnter, TextBox16.MouseEnter, TextBox15.MouseEnter, TextBox14.MouseEnter, TextBox13.MouseEnter, TextBox12.MouseEnter, TextBox11.MouseEnter, TextBox10.MouseEnter, TextBox9.MouseEnter, TextBox8.MouseEnter, TextBox7.MouseEnter, TextBox6.MouseEnter, TextBox5.MouseEnter, TextBox4.MouseEnter, TextBox3.MouseEnter, TextBox2.MouseEnter

        ' The same text is set by PartCol_Enter, so hover and focus give the same help.
        helpbox.Text = "[Ctrl][S] = Find Stock " & _
        "   [Ctrl][B] = Blank out line" & _
        "    [Ctrl][Del] = Del line" & _
        "    [Ctrl][Ins] = Insert line" & _
        "    [Ctrl][F] = Freight "

    End Sub
    ''' <summary>
    ''' Focus entry into a part box either pushes a locked user away, or makes the row current and
    ''' loads its part text for editing.
    ''' </summary>
    Private Sub PartCol_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Enter, TextBox40.Enter, TextBox21.Enter, TextBox22.Enter, TextBox23.Enter, TextBox24.Enter, TextBox25.Enter, TextBox26.Enter, TextBox27.Enter, TextBox28.Enter, TextBox29.Enter, TextBox30.Enter, TextBox31.Enter, TextBox32.Enter, TextBox33.Enter, TextBox34.Enter, TextBox35.Enter, TextBox36.Enter, TextBox37.Enter, TextBox38.Enter, TextBox39.Enter, TextBox41.Enter, TextBox42.Enter, TextBox43.Enter, TextBox44.Enter, TextBox45.Enter, TextBox46.Enter, TextBox47.Enter, TextBox48.Enter, TextBox49.Enter, TextBox50.Enter, TextBox51.Enter, TextBox52.Enter, TextBox53.Enter, TextBox54.Enter, TextBox55.Enter, TextBox56.Enter, TextBox57.Enter, TextBox58.Enter, TextBox59.Enter, TextBox60.Enter, TextBox61.Enter, TextBox62.Enter, TextBox63.Enter, TextBox64.Enter, TextBox65.Enter, TextBox66.Enter, TextBox67.Enter, TextBox68.Enter, TextBox69.Enter, TextBox70.Enter, TextBox71.Enter, TextBox72.Enter, TextBox73.Enter, TextBox74.Enter, TextBox75.Enter, TextBox76.Enter, TextBox77.Enter, TextBox78.Enter, TextBox79.Enter, TextBox80.Enter, TextBox20.Enter, TextBox19.Enter, TextBox18.Enter, TextBox17.Enter, TextBox16.Enter, TextBox15.Enter, TextBox14.Enter, TextBox13.Enter, TextBox12.Enter, TextBox11.Enter, TextBox10.Enter, TextBox9.Enter, TextBox8.Enter, TextBox7.Enter, TextBox6.Enter, TextBox5.Enter, TextBox4.Enter, TextBox3.Enter, TextBox2.Enter

        ''we want to change the color
        If InvMode = 0 Or IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "D" Or IvTopRec0.Stat0 = "C" Then
            ' sender is Object, so ReadOnly and Tag are reached through late binding; this relies
            ' on the sender being a TextBox.
            sender.ReadOnly = True
            ' Moving focus to namebox keeps the user out of the grid while it is locked.
            namebox.Focus()
        Else
            sender.ReadOnly = False
            ' Spell checking as you type is hooked to the box on each entry.
            C1Spell1.CheckTyping(sender)

            ' Row still holds the previously edited row here, so these five lines grey the old row
            ' before Row is reassigned; swapping the order would grey the new row instead.
            partbox(Row).BackColor = RGB(240, 240, 240)
            costbox(Row).BackColor = RGB(240, 240, 240)
            taxbox(Row).BackColor = RGB(240, 240, 240)
            Qtybox(Row).BackColor = RGB(240, 240, 240)
            ' All five column boxes are greyed, so no box of the old row stays white whichever
            ' column was last used.
            recvbox(Row).BackColor = RGB(240, 240, 240)

            ''new color
            ''what row are we calculating.
            '' get row from textbox tag
            Row = sender.tag()
            ' Only the box that received focus turns white, which marks the active cell.
            sender.BackColor = Color.White

            partbox(Row).SelectAll()
            helpbox.Text = "[Ctrl][S] = Find Stock " & _
            "   [Ctrl][B] = Blank out line" & _
            "    [Ctrl][Del] = Del line" & _
            "    [Ctrl][Ins] = Insert line" & _
            "    [Ctrl][F] = Freight "

            ' InvReTotal runs only when focus crosses to a different row; moving between columns
            ' of the same row does not retotal.
            If Not Row = lastrow Then
                InvReTotal()
                ' lastrow is shared with the other Enter handlers, so a row change is detected
                ' whichever column it happens in.
                lastrow = Row
            End If

            ' A row with a FileName0 shows and edits only the name (45 characters). Any other row
            ' shows part number and name run together, to be split again by PartCol_Leave.
            If Not Trim(ivlist0(Row).FileName0) = "" Then
                ' RTrim strips the trailing padding of the fixed-width field but keeps any leading
                ' spaces.
                partbox(Row).Text = RTrim(ivlist0(Row).partname0)
                ' 45 matches the width that PartCol_Leave pads partname0 to.
                partbox(Row).MaxLength = 45
            Else
                ' Only the end is trimmed, so the padding of the 15-character number stays inside
                ' the text: "AB12" padded to 15 plus "Bolt" shows as "AB12" followed by 11 spaces
                ' and then "Bolt".
                partbox(Row).Text = RTrim(ivlist0(Row).partnum0 & ivlist0(Row).partname0)
                ' 60 is the 15-character number plus the 45-character name.
                partbox(Row).MaxLength = 60
            End If
            ' Selected again after the text is replaced, so typing overwrites the whole cell.
            partbox(Row).SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' Leaving a part box writes its text back into the row's fixed-width fields and refreshes the
    ''' row through calcBotLine.
    ''' </summary>
    Private Sub PartCol_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Leave, TextBox40.Leave, TextBox21.Leave, TextBox22.Leave, TextBox23.Leave, TextBox24.Leave, TextBox25.Leave, TextBox26.Leave, TextBox27.Leave, TextBox28.Leave, TextBox29.Leave, TextBox30.Leave, TextBox31.Leave, TextBox32.Leave, TextBox33.Leave, TextBox34.Leave, TextBox35.Leave, TextBox36.Leave, TextBox37.Leave, TextBox38.Leave, TextBox39.Leave, TextBox41.Leave, TextBox42.Leave, TextBox43.Leave, TextBox44.Leave, TextBox45.Leave, TextBox46.Leave, TextBox47.Leave, TextBox48.Leave, TextBox49.Leave, TextBox50.Leave, TextBox51.Leave, TextBox52.Leave, TextBox53.Leave, TextBox54.Leave, TextBox55.Leave, TextBox56.Leave, TextBox57.Leave, TextBox58.Leave, TextBox59.Leave, TextBox60.Leave, TextBox61.Leave, TextBox62.Leave, TextBox63.Leave, TextBox64.Leave, TextBox65.Leave, TextBox66.Leave, TextBox67.Leave, TextBox68.Leave, TextBox69.Leave, TextBox70.Leave, TextBox71.Leave, TextBox72.Leave, TextBox73.Leave, TextBox74.Leave, TextBox75.Leave, TextBox76.Leave, TextBox77.Leave, TextBox78.Leave, TextBox79.Leave, TextBox80.Leave, TextBox20.Leave, TextBox19.Leave, TextBox18.Leave, TextBox17.Leave, TextBox16.Leave, TextBox15.Leave, TextBox14.Leave, TextBox13.Leave, TextBox12.Leave, TextBox11.Leave, TextBox10.Leave, TextBox9.Leave, TextBox8.Leave, TextBox7.Leave, TextBox6.Leave, TextBox5.Leave, TextBox4.Leave, TextBox3.Leave, TextBox2.Leave

        ' While locked, nothing is written back, so ivlist0 stays as loaded.
        If InvMode = 0 Or IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "D" Or IvTopRec0.Stat0 = "C" Then Exit Sub

        ' The row comes from the Tag of the box being left, not from Row, which another handler
        ' may already have changed.
        Row = sender.tag()

        ' This must take the same branch as PartCol_Enter so the text is split the same way it was
        ' joined.
        If Not Trim(ivlist0(Row).FileName0) = "" Then
            ' Padding to 45 keeps partname0 at its fixed width; MaxLength set on entry stops
            ' longer input.
            ivlist0(Row).partname0 = partbox(Row).Text.PadRight(45)
        Else
            ' Characters 1 to 15 of the 60-wide padded text become partnum0. For "AB12" followed
            ' by 11 spaces and "Bolt", partnum0 is "AB12" plus 11 spaces.
            ivlist0(Row).partnum0 = Mid$(partbox(Row).Text.PadRight(60), 1, 15)
            ' Characters 16 to 60 become partname0, so in that example partname0 is "Bolt" padded
            ' to 45. A part number typed longer than 15 characters spills into the name.
            ivlist0(Row).partname0 = Mid$(partbox(Row).Text.PadRight(60), 16, 45)
        End If
        'update screen calc bottom lines
        calcBotLine(Row)
    End Sub
    ''' <summary>
    ''' Hovering a cost box shows its help; on a "P", "D" or "C" order it also makes the box
    ''' read-only and shows the stored cost of that row.
    ''' </summary>
    Private Sub costcol_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox81.MouseEnter, TextBox120.MouseEnter, TextBox101.MouseEnter, TextBox102.MouseEnter, TextBox103.MouseEnter, TextBox104.MouseEnter, TextBox105.MouseEnter, TextBox106.MouseEnter, TextBox107.MouseEnter, TextBox108.MouseEnter, TextBox109.MouseEnter, TextBox110.MouseEnter, TextBox111.MouseEnter, TextBox112.MouseEnter, TextBox113.MouseEnter, TextBox114.MouseEnter, TextBox115.MouseEnter, TextBox137.MouseEnter, TextBox138.MouseEnter, TextBox139.MouseEnter, TextBox140.MouseEnter, TextBox141.MouseEnter, TextBox142.MouseEnter, TextBox143.MouseEnter, TextBox144.MouseEnter, TextBox145.MouseEnter, TextBox146.MouseEnter, TextBox147.MouseEnter, TextBox148.MouseEnter, TextBox149.MouseEnter, TextBox150.MouseEnter, TextBox151.MouseEnter, TextBox152.MouseEnter, TextBox153.MouseEnter, TextBox154.MouseEnter, TextBox155.MouseEnter, TextBox156.MouseEnter, TextBox157.MouseEnter, TextBox158.MouseEnter, TextBox159.MouseEnter, TextBox160.MouseEnter, TextBox92.MouseEnter, TextBox93.MouseEnter, TextBox94.MouseEnter, TextBox95.MouseEnter, TextBox96.MouseEnter, TextBox97.MouseEnter, TextBox98.MouseEnter, TextBox99.MouseEnter, TextBox100.MouseEnter, TextBox86.MouseEnter, TextBox87.MouseEnter, TextBox88.MouseEnter, TextBox89.MouseEnter, TextBox90.MouseEnter, TextBox91.MouseEnter, TextBox84.MouseEnter, TextBox85.MouseEnter, TextBox83.MouseEnter, TextBox82.MouseEnter, TextBox116.MouseEnter, TextBox117.MouseEnter, TextBox118.MouseEnter, TextBox119.MouseEnter, TextBox121.MouseEnter, TextBox122.MouseEnter, TextBox123.MouseEnter, TextBox124.MouseEnter, TextBox125.MouseEnter, TextBox126.MouseEnter, TextBox127.MouseEnter, TextBox128.MouseEnter, TextBox129.MouseEnter, TextBox130.MouseEnter, TextBox131.MouseEnter, TextBox132.MouseEnter, TextBox133.MouseEnter, TextBox134.MouseEnter, TextBox135.MouseEnter, TextBox136.MouseEnter

        helpbox.Text = "When highlighted this input box shows or edits the ex-tax Buy price" & _
        ".  When not highlighted the Total price Shows." & _
        "  To Remove Tax off the Buy price, type 'X' after amount."

        ' This test leaves out InvMode, unlike the Enter and Leave handlers, so with InvMode 0 on
        ' an open status only the help text changes.
        If IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "D" Or IvTopRec0.Stat0 = "C" Then
            sender.ReadOnly = True
            namebox.Focus()
            ' temprow keeps the hovered row apart from Row, so hovering a locked grid does not
            ' change the current editing row.
            temprow = sender.tag()
            ' Shows the raw cost0 string, trimmed of its padding, in place of whatever calcBotLine
            ' last displayed.
            sender.Text = Trim(ivlist0(temprow).cost0)
        End If

    End Sub

    ''' <summary>
    ''' On a locked order, leaving a cost box with the mouse hands the hovered row to calcBotLine,
    ''' the same call the Leave handlers use to refresh a row.
    ''' </summary>
    Private Sub CostCol_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox81.MouseLeave, TextBox120.MouseLeave, TextBox101.MouseLeave, TextBox102.MouseLeave, TextBox103.MouseLeave, TextBox104.MouseLeave, TextBox105.MouseLeave, TextBox106.MouseLeave, TextBox107.MouseLeave, TextBox108.MouseLeave, TextBox109.MouseLeave, TextBox110.MouseLeave, TextBox111.MouseLeave, TextBox112.MouseLeave, TextBox113.MouseLeave, TextBox114.MouseLeave, TextBox115.MouseLeave, TextBox137.MouseLeave, TextBox138.MouseLeave, TextBox139.MouseLeave, TextBox140.MouseLeave, TextBox141.MouseLeave, TextBox142.MouseLeave, TextBox143.MouseLeave, TextBox144.MouseLeave, TextBox145.MouseLeave, TextBox146.MouseLeave, TextBox147.MouseLeave, TextBox148.MouseLeave, TextBox149.MouseLeave, TextBox150.MouseLeave, TextBox151.MouseLeave, TextBox152.MouseLeave, TextBox153.MouseLeave, TextBox154.MouseLeave, TextBox155.MouseLeave, TextBox156.MouseLeave, TextBox157.MouseLeave, TextBox158.MouseLeave, TextBox159.MouseLeave, TextBox160.MouseLeave, TextBox92.MouseLeave, TextBox93.MouseLeave, TextBox94.MouseLeave, TextBox95.MouseLeave, TextBox96.MouseLeave, TextBox97.MouseLeave, TextBox98.MouseLeave, TextBox99.MouseLeave, TextBox100.MouseLeave, TextBox86.MouseLeave, TextBox87.MouseLeave, TextBox88.MouseLeave, TextBox89.MouseLeave, TextBox90.MouseLeave, TextBox91.MouseLeave, TextBox84.MouseLeave, TextBox85.MouseLeave, TextBox83.MouseLeave, TextBox82.MouseLeave, TextBox116.MouseLeave, TextBox117.MouseLeave, TextBox118.MouseLeave, TextBox119.MouseLeave, TextBox121.MouseLeave, TextBox122.MouseLeave, TextBox123.MouseLeave, TextBox124.MouseLeave, TextBox125.MouseLeave, TextBox126.MouseLeave, TextBox127.MouseLeave, TextBox128.MouseLeave, TextBox129.MouseLeave, TextBox130.MouseLeave, TextBox131.MouseLeave, TextBox132.MouseLeave, TextBox133.MouseLeave, TextBox134.MouseLeave, TextBox135.MouseLeave, TextBox136.MouseLeave

        ' The condition matches the one in costcol_MouseEnter, so temprow was set by that handler
        ' for the same box.
        If IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "D" Or IvTopRec0.Stat0 = "C" Then
            temprow = sender.tag()
            ' The help text states that a non-highlighted cost box shows the total price; this
            ' call follows the raw cost that the mouse-enter showed.
            calcBotLine(temprow)
        End If
    End Sub
    ''' <summary>
    ''' Focus entry into a cost box greys the previous row, makes this row current and shows the
    ''' stored ex-tax cost for editing.
    ''' </summary>
    Private Sub CostCol_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox81.Enter, TextBox120.Enter, TextBox101.Enter, TextBox102.Enter, TextBox103.Enter, TextBox104.Enter, TextBox105.Enter, TextBox106.Enter, TextBox107.Enter, TextBox108.Enter, TextBox109.Enter, TextBox110.Enter, TextBox111.Enter, TextBox112.Enter, TextBox113.Enter, TextBox114.Enter, TextBox115.Enter, TextBox137.Enter, TextBox138.Enter, TextBox139.Enter, TextBox140.Enter, TextBox141.Enter, TextBox142.Enter, TextBox143.Enter, TextBox144.Enter, TextBox145.Enter, TextBox146.Enter, TextBox147.Enter, TextBox148.Enter, TextBox149.Enter, TextBox150.Enter, TextBox151.Enter, TextBox152.Enter, TextBox153.Enter, TextBox154.Enter, TextBox155.Enter, TextBox156.Enter, TextBox157.Enter, TextBox158.Enter, TextBox159.Enter, TextBox160.Enter, TextBox92.Enter, TextBox93.Enter, TextBox94.Enter, TextBox95.Enter, TextBox96.Enter, TextBox97.Enter, TextBox98.Enter, TextBox99.Enter, TextBox100.Enter, TextBox86.Enter, TextBox87.Enter, TextBox88.Enter, TextBox89.Enter, TextBox90.Enter, TextBox91.Enter, TextBox84.Enter, TextBox85.Enter, TextBox83.Enter, TextBox82.Enter, TextBox116.Enter, TextBox117.Enter, TextBox118.Enter, TextBox119.Enter, TextBox121.Enter, TextBox122.Enter, TextBox123.Enter, TextBox124.Enter, TextBox125.Enter, TextBox126.Enter, TextBox127.Enter, TextBox128.Enter, TextBox129.Enter, TextBox130.Enter, TextBox131.Enter, TextBox132.Enter, TextBox133.Enter, TextBox134.Enter, TextBox135.Enter, TextBox136.Enter
        ''we want to change the color
        If InvMode = 0 Or IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "D" Or IvTopRec0.Stat0 = "C" Then
            ' The locked branch matches PartCol_Enter: read-only, then focus goes to namebox.
            sender.ReadOnly = True
            namebox.Focus()
        Else
            sender.ReadOnly = False
            ' Row is still the old row here, so the grey goes to the row being left.
            partbox(Row).BackColor = RGB(240, 240, 240)
            costbox(Row).BackColor = RGB(240, 240, 240)
            taxbox(Row).BackColor = RGB(240, 240, 240)
            Qtybox(Row).BackColor = RGB(240, 240, 240)
            recvbox(Row).BackColor = RGB(240, 240, 240)

            ''new color
            ''what row are we calculating.
            '' get row from textbox tag
            Row = sender.tag()
            sender.BackColor = Color.White
            helpbox.Text = "When highlighted this input box shows or edits the ex-tax Buy price" & _
            ".  When not highlighted the Total price Shows." & _
            "  To Remove Tax off the Buy price, type 'X' after amount."

            ' Shares lastrow with the part and tax columns, so a row change from any column
            ' triggers one retotal.
            If Not Row = lastrow Then
                InvReTotal()
                lastrow = Row
            End If

            ' The stored cost, not the displayed text, is loaded into the box, formatted to at
            ' most four decimals with no forced leading digit: 12.5 shows "12.5", 0.25 shows
            ' ".25".
            costbox(Row).Text = Format(Val(ivlist0(Row).cost0), "#.####")
            ' Selected so the first keystroke replaces the cost.
            costbox(Row).SelectAll()

        End If
    End Sub
    ''' <summary>
    ''' Leaving a cost box stores the typed number into cost0 and refreshes the row.
    ''' </summary>
    Private Sub CostCol_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox81.Leave, TextBox120.Leave, TextBox101.Leave, TextBox102.Leave, TextBox103.Leave, TextBox104.Leave, TextBox105.Leave, TextBox106.Leave, TextBox107.Leave, TextBox108.Leave, TextBox109.Leave, TextBox110.Leave, TextBox111.Leave, TextBox112.Leave, TextBox113.Leave, TextBox114.Leave, TextBox115.Leave, TextBox137.Leave, TextBox138.Leave, TextBox139.Leave, TextBox140.Leave, TextBox141.Leave, TextBox142.Leave, TextBox143.Leave, TextBox144.Leave, TextBox145.Leave, TextBox146.Leave, TextBox147.Leave, TextBox148.Leave, TextBox149.Leave, TextBox150.Leave, TextBox151.Leave, TextBox152.Leave, TextBox153.Leave, TextBox154.Leave, TextBox155.Leave, TextBox156.Leave, TextBox157.Leave, TextBox158.Leave, TextBox159.Leave, TextBox160.Leave, TextBox92.Leave, TextBox93.Leave, TextBox94.Leave, TextBox95.Leave, TextBox96.Leave, TextBox97.Leave, TextBox98.Leave, TextBox99.Leave, TextBox100.Leave, TextBox86.Leave, TextBox87.Leave, TextBox88.Leave, TextBox89.Leave, TextBox90.Leave, TextBox91.Leave, TextBox84.Leave, TextBox85.Leave, TextBox83.Leave, TextBox82.Leave, TextBox116.Leave, TextBox117.Leave, TextBox118.Leave, TextBox119.Leave, TextBox121.Leave, TextBox122.Leave, TextBox123.Leave, TextBox124.Leave, TextBox125.Leave, TextBox126.Leave, TextBox127.Leave, TextBox128.Leave, TextBox129.Leave, TextBox130.Leave, TextBox131.Leave, TextBox132.Leave, TextBox133.Leave, TextBox134.Leave, TextBox135.Leave, TextBox136.Leave

        ' While locked, cost0 keeps its loaded value.
        If InvMode = 0 Or IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "D" Or IvTopRec0.Stat0 = "C" Then Exit Sub

        Row = sender.tag()
        ' Only the leading number survives Val, so "12.5x" stores "12.5" padded to 10 characters,
        ' and non-numeric text stores "0".
        ivlist0(Row).cost0 = ((Val(costbox(Row).Text))).ToString.PadRight(10)

        'update screen calc bottom lines
        calcBotLine(Row)
        ' cost here is the shared field, not the value just parsed; in this file it is set only by
        ' the C or X branch of costCol_KeyDown.
        If Not cost = 0 Then
            ' Writes the padded stored string back over what calcBotLine displayed.
            costbox(Row).Text = ivlist0(Row).cost0
        End If
    End Sub

    ''' <summary>
    ''' Hovering a tax box only shows how to enter a tax rate.
    ''' </summary>
    Private Sub taxcol_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox161.MouseEnter, TextBox181.MouseEnter, TextBox182.MouseEnter, TextBox183.MouseEnter, TextBox184.MouseEnter, TextBox185.MouseEnter, TextBox186.MouseEnter, TextBox187.MouseEnter, TextBox188.MouseEnter, TextBox189.MouseEnter, TextBox190.MouseEnter, TextBox191.MouseEnter, TextBox192.MouseEnter, TextBox193.MouseEnter, TextBox194.MouseEnter, TextBox195.MouseEnter, TextBox196.MouseEnter, TextBox197.MouseEnter, TextBox198.MouseEnter, TextBox199.MouseEnter, TextBox200.MouseEnter, TextBox201.MouseEnter, TextBox202.MouseEnter, TextBox203.MouseEnter, TextBox204.MouseEnter, TextBox205.MouseEnter, TextBox206.MouseEnter, TextBox207.MouseEnter, TextBox208.MouseEnter, TextBox209.MouseEnter, TextBox210.MouseEnter, TextBox211.MouseEnter, TextBox212.MouseEnter, TextBox213.MouseEnter, TextBox214.MouseEnter, TextBox215.MouseEnter, TextBox216.MouseEnter, TextBox217.MouseEnter, TextBox218.MouseEnter, TextBox219.MouseEnter, TextBox220.MouseEnter, TextBox224.MouseEnter, TextBox225.MouseEnter, TextBox226.MouseEnter, TextBox227.MouseEnter, TextBox228.MouseEnter, TextBox229.MouseEnter, TextBox230.MouseEnter, TextBox231.MouseEnter, TextBox232.MouseEnter, TextBox233.MouseEnter, TextBox234.MouseEnter, TextBox235.MouseEnter, TextBox236.MouseEnter, TextBox237.MouseEnter, TextBox238.MouseEnter, TextBox239.MouseEnter, TextBox240.MouseEnter, TextBox221.MouseEnter, TextBox222.MouseEnter, TextBox223.MouseEnter, TextBox162.MouseEnter, TextBox163.MouseEnter, TextBox164.MouseEnter, TextBox165.MouseEnter, TextBox166.MouseEnter, TextBox167.MouseEnter, TextBox168.MouseEnter, TextBox169.MouseEnter, TextBox170.MouseEnter, TextBox171.MouseEnter, TextBox172.MouseEnter, TextBox173.MouseEnter, TextBox174.MouseEnter, TextBox175.MouseEnter, TextBox176.MouseEnter, TextBox177.MouseEnter, TextBox178.MouseEnter, TextBox179.MouseEnter, TextBox180.MouseEnter
        helpbox.Text = "Type in the tax percentage for this item eg. 10 = 10 percent"
    End Sub
    ''' <summary>
    ''' Focus entry into a tax box: the same lock test, row greying, Row switch and retotal as the
    ''' other columns, without reloading the box text.
    ''' </summary>
    Private Sub TaxCol_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox161.Enter, TextBox181.Enter, TextBox182.Enter, TextBox183.Enter, TextBox184.Enter, TextBox185.Enter, TextBox186.Enter, TextBox187.Enter, TextBox188.Enter, TextBox189.Enter, TextBox190.Enter, TextBox191.Enter, TextBox192.Enter, TextBox193.Enter, TextBox194.Enter, TextBox195.Enter, TextBox196.Enter, TextBox197.Enter, TextBox198.Enter, TextBox199.Enter, TextBox200.Enter, TextBox201.Enter, TextBox202.Enter, TextBox203.Enter, TextBox204.Enter, TextBox205.Enter, TextBox206.Enter, TextBox207.Enter, TextBox208.Enter, TextBox209.Enter, TextBox210.Enter, TextBox211.Enter, TextBox212.Enter, TextBox213.Enter, TextBox214.Enter, TextBox215.Enter, TextBox216.Enter, TextBox217.Enter, TextBox218.Enter, TextBox219.Enter, TextBox220.Enter, TextBox224.Enter, TextBox225.Enter, TextBox226.Enter, TextBox227.Enter, TextBox228.Enter, TextBox229.Enter, TextBox230.Enter, TextBox231.Enter, TextBox232.Enter, TextBox233.Enter, TextBox234.Enter, TextBox235.Enter, TextBox236.Enter, TextBox237.Enter, TextBox238.Enter, TextBox239.Enter, TextBox240.Enter, TextBox221.Enter, TextBox222.Enter, TextBox223.Enter, TextBox162.Enter, TextBox163.Enter, TextBox164.Enter, TextBox165.Enter, TextBox166.Enter, TextBox167.Enter, TextBox168.Enter, TextBox169.Enter, TextBox170.Enter, TextBox171.Enter, TextBox172.Enter, TextBox173.Enter, TextBox174.Enter, TextBox175.Enter, TextBox176.Enter, TextBox177.Enter, TextBox178.Enter, TextBox179.Enter, TextBox180.Enter

        ''we want to change the color
        If InvMode = 0 Or IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "D" Or IvTopRec0.Stat0 = "C" Then
            ' Locked orders get a read-only box and focus goes back to namebox.
            sender.ReadOnly = True
            namebox.Focus()
        Else
            sender.ReadOnly = False

            ' Greys the five boxes of the old Row before Row is switched below.
            partbox(Row).BackColor = RGB(240, 240, 240)
            costbox(Row).BackColor = RGB(240, 240, 240)
            taxbox(Row).BackColor = RGB(240, 240, 240)
            Qtybox(Row).BackColor = RGB(240, 240, 240)
            recvbox(Row).BackColor = RGB(240, 240, 240)

            ''new color
            ''what row are we calculating.
            '' get row from textbox tag
            Row = sender.tag()
            sender.BackColor = Color.White

            ' The box text is left as displayed; only the selection is set.
            taxbox(Row).SelectAll()
            helpbox.Text = "Type in the tax percentage for this item eg. 10 = 10 percent"
            ' Retotals only on a row change, tracked through the shared lastrow.
            If Not Row = lastrow Then
                InvReTotal()
                lastrow = Row
            End If
        End If
    End Sub
    ''' <summary>
    ''' Leaving a tax box may fill in a default rate, then stores the rate, or an explicit zero or
    ''' blank, into tax0 and refreshes the row.
    ''' </summary>
    Private Sub TaxCol_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox161.Leave, TextBox181.Leave, TextBox182.Leave, TextBox183.Leave, TextBox184.Leave, TextBox185.Leave, TextBox186.Leave, TextBox187.Leave, TextBox188.Leave, TextBox189.Leave, TextBox190.Leave, TextBox191.Leave, TextBox192.Leave, TextBox193.Leave, TextBox194.Leave, TextBox195.Leave, TextBox196.Leave, TextBox197.Leave, TextBox198.Leave, TextBox199.Leave, TextBox200.Leave, TextBox201.Leave, TextBox202.Leave, TextBox203.Leave, TextBox204.Leave, TextBox205.Leave, TextBox206.Leave, TextBox207.Leave, TextBox208.Leave, TextBox209.Leave, TextBox210.Leave, TextBox211.Leave, TextBox212.Leave, TextBox213.Leave, TextBox214.Leave, TextBox215.Leave, TextBox216.Leave, TextBox217.Leave, TextBox218.Leave, TextBox219.Leave, TextBox220.Leave, TextBox224.Leave, TextBox225.Leave, TextBox226.Leave, TextBox227.Leave, TextBox228.Leave, TextBox229.Leave, TextBox230.Leave, TextBox231.Leave, TextBox232.Leave, TextBox233.Leave, TextBox234.Leave, TextBox235.Leave, TextBox236.Leave, TextBox237.Leave, TextBox238.Leave, TextBox239.Leave, TextBox240.Leave, TextBox221.Leave, TextBox222.Leave, TextBox223.Leave, TextBox162.Leave, TextBox163.Leave, TextBox164.Leave, TextBox165.Leave, TextBox166.Leave, TextBox167.Leave, TextBox168.Leave, TextBox169.Leave, TextBox170.Leave, TextBox171.Leave, TextBox172.Leave, TextBox173.Leave, TextBox174.Leave, TextBox175.Leave, TextBox176.Leave, TextBox177.Leave, TextBox178.Leave, TextBox179.Leave, TextBox180.Leave


        ' While locked, tax0 stays untouched.
        If InvMode = 0 Or IvTopRec0.Stat0 = "P" Or IvTopRec0.Stat0 = "D" Or IvTopRec0.Stat0 = "C" Then Exit Sub

        Row = sender.tag()

        ' A default is applied only when CompSetup0.Oautotax0 is 1, the box is blank, and the row
        ' has a non-zero cost, so blank lines get no tax.
        If Val(CompSetup0.Oautotax0) = 1 And Trim(taxbox(Row).Text) = "" And Not Val(ivlist0(Row).cost0) = 0 Then
            ' A non-blank STaxBox stops the default from being filled in.
            If Trim(STaxBox.Text) = "" Then
                ' The default goes into the box text, so the branch below then stores it like a
                ' typed rate.
                taxbox(Row).Text = Trim(AllSetup0.taxdefault0)
            End If
        End If

        ' Val of the box decides: "10" stores "10" padded to 4, while blank or non-numeric text
        ' counts as zero.
        If Not (Val(taxbox(Row).Text) = 0) Then
            ' The rate is kept as a 4-character string; a longer value such as "12.5" already
            ' fills the width.
            ivlist0(Row).tax0 = Val(taxbox(Row).Text).ToString.PadRight(4)
        Else
            ' A zero rate on a costed row is stored as an explicit "0" plus three spaces, while a
            ' row with no cost gets four spaces, so blank lines stay blank.
            If Not Val(ivlist0(Row).cost0) = 0 Then ivlist0(Row).tax0 = "0   " Else ivlist0(Row).tax0 = "    "
        End If
        'update screen calc bottom lines
        calcBotLine(Row)
    End Sub
    ''' <summary>
    ''' Hovering a quantity box only shows the ordered-quantity prompt.
    ''' </summary>
    Private Sub qtyCol_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox241.MouseEnter, TextBox261.MouseEnter, TextBox262.MouseEnter, TextBox263.MouseEnter, TextBox264.MouseEnter, TextBox265.MouseEnter, TextBox266.MouseEnter, TextBox267.MouseEnter, TextBox268.MouseEnter, TextBox269.MouseEnter, TextBox270.MouseEnter, TextBox271.MouseEnter, TextBox272.MouseEnter, TextBox273.MouseEnter, TextBox274.MouseEnter, TextBox275.MouseEnter, TextBox276.MouseEnter, TextBox277.MouseEnter, TextBox278.MouseEnter, TextBox279.MouseEnter, TextBox280.MouseEnter, TextBox281.MouseEnter, TextBox282.MouseEnter, TextBox283.MouseEnter, TextBox284.MouseEnter, TextBox285.MouseEnter, TextBox286.MouseEnter, TextBox287.MouseEnter, TextBox288.MouseEnter, TextBox289.MouseEnter, TextBox290.MouseEnter, TextBox291.MouseEnter, TextBox292.MouseEnter, TextBox293.MouseEnter, TextBox294.MouseEnter, TextBox295.MouseEnter, TextBox296.MouseEnter, TextBox297.MouseEnter, TextBox298.MouseEnter, TextBox299.MouseEnter, TextBox300.MouseEnter, TextBox301.MouseEnter, TextBox302.MouseEnter, TextBox303.MouseEnter, TextBox304.MouseEnter, TextBox305.MouseEnter, TextBox306.MouseEnter, TextBox307.MouseEnter, TextBox308.MouseEnter, TextBox309.MouseEnter, TextBox310.MouseEnter, TextBox311.MouseEnter, TextBox312.MouseEnter, TextBox313.MouseEnter, TextBox314.MouseEnter, TextBox315.MouseEnter, TextBox316.MouseEnter, TextBox317.MouseEnter, TextBox318.MouseEnter, TextBox319.MouseEnter, TextBox320.MouseEnter, TextBox242.MouseEnter, TextBox243.MouseEnter, TextBox244.MouseEnter, TextBox245.MouseEnter, TextBox246.MouseEnter, TextBox247.MouseEnter, TextBox248.MouseEnter, TextBox249.MouseEnter, TextBox250.MouseEnter, TextBox251.MouseEnter, TextBox252.MouseEnter, TextBox253.MouseEnter, TextBox254.MouseEnter, TextBox255.MouseEnter, TextBox256.MouseEnter, TextBox257.MouseEnter, TextBox258.MouseEnter, TextBox259.MouseEnter, TextBox260.MouseEnter
        ' This text differs from the received column, which has no hover help in this class part.
        helpbox.Text = "Enter the Ordered Quantity"
    End Sub
End Class
