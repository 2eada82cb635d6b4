' Sets up the order form: it binds 80 rows of five text boxes, holding part, cost, tax, quantity
' and received, to indexed arrays, and binds 44 buttons to hotbut, so the rest of the class can
' reach any line or hotkey by number. Load lays out the panels, loads the part list and hotkeys,
' and starts with the edit header showing and the stock panel hidden. Each time the form becomes
' visible it refills the order boxes and may go straight into edit mode. The stock button needs
' edit mode first (InvMode above 0). It moves the shared Row index down to the first blank line,
' sets InvMode to 2 and restores the find options from CompSetup0. The file box opens a list of
' part files; the chosen name is saved to the per-computer setup file and the parts are reloaded.
Partial Public Class ordTopForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The arrays are filled from index 1 and index 0 is not set here. They must be complete before
    ''' the hotkey caption loop at the end of this handler and before any code that indexes rows by
    ''' Row.
    ''' </summary>
    Private Sub ordTopForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Row N always uses TextBoxN, TextBox(N+80), TextBox(N+160), TextBox(N+240) and
        ' TextBox(N+320). For example, row 5 is TextBox5, 85, 165, 245 and 325, so any row added
        ' must keep these 80-box offsets.
        partbox(1) = TextBox1
        costbox(1) = TextBox81
        taxbox(1) = TextBox161
        Qtybox(1) = TextBox241
        recvbox(1) = TextBox321

        partbox(2) = TextBox2
        costbox(2) = TextBox82
        taxbox(2) = TextBox162
        Qtybox(2) = TextBox242
        recvbox(2) = TextBox322

        partbox(3) = TextBox3
        costbox(3) = TextBox83
        taxbox(3) = TextBox163
        Qtybox(3) = TextBox243
        recvbox(3) = TextBox323

        partbox(4) = TextBox4
        costbox(4) = TextBox84
        taxbox(4) = TextBox164
        Qtybox(4) = TextBox244
        recvbox(4) = TextBox324

        partbox(5) = TextBox5
        costbox(5) = TextBox85
        taxbox(5) = TextBox165
        Qtybox(5) = TextBox245
        recvbox(5) = TextBox325

        partbox(6) = TextBox6
        costbox(6) = TextBox86
        taxbox(6) = TextBox166
        Qtybox(6) = TextBox246
        recvbox(6) = TextBox326

        partbox(7) = TextBox7
        costbox(7) = TextBox87
        taxbox(7) = TextBox167
        Qtybox(7) = TextBox247
        recvbox(7) = TextBox327

        partbox(8) = TextBox8
        costbox(8) = TextBox88
        taxbox(8) = TextBox168
        Qtybox(8) = TextBox248
        recvbox(8) = TextBox328

        partbox(9) = TextBox9
        costbox(9) = TextBox89
        taxbox(9) = TextBox169
        Qtybox(9) = TextBox249
        recvbox(9) = TextBox329

        partbox(10) = TextBox10
        costbox(10) = TextBox90
        taxbox(10) = TextBox170
        Qtybox(10) = TextBox250
        recvbox(10) = TextBox330

        partbox(11) = TextBox11
        costbox(11) = TextBox91
        taxbox(11) = TextBox171
        Qtybox(11) = TextBox251
        recvbox(11) = TextBox331

        partbox(12) = TextBox12
        costbox(12) = TextBox92
        taxbox(12) = TextBox172
        Qtybox(12) = TextBox252
        recvbox(12) = TextBox332

        partbox(13) = TextBox13
        costbox(13) = TextBox93
        taxbox(13) = TextBox173
        Qtybox(13) = TextBox253
        recvbox(13) = TextBox333

        partbox(14) = TextBox14
        costbox(14) = TextBox94
        taxbox(14) = TextBox174
        Qtybox(14) = TextBox254
        recvbox(14) = TextBox334

        partbox(15) = TextBox15
        costbox(15) = TextBox95
        taxbox(15) = TextBox175
        Qtybox(15) = TextBox255
        recvbox(15) = TextBox335

        partbox(16) = TextBox16
        costbox(16) = TextBox96
        taxbox(16) = TextBox176
        Qtybox(16) = TextBox256
        recvbox(16) = TextBox336

        partbox(17) = TextBox17
        costbox(17) = TextBox97
        taxbox(17) = TextBox177
        Qtybox(17) = TextBox257
        recvbox(17) = TextBox337

        partbox(18) = TextBox18
        costbox(18) = TextBox98
        taxbox(18) = TextBox178
        Qtybox(18) = TextBox258
        recvbox(18) = TextBox338

        partbox(19) = TextBox19
        costbox(19) = TextBox99
        taxbox(19) = TextBox179
        Qtybox(19) = TextBox259
        recvbox(19) = TextBox339

        partbox(20) = TextBox20
        costbox(20) = TextBox100
        taxbox(20) = TextBox180
        Qtybox(20) = TextBox260
        recvbox(20) = TextBox340

        partbox(21) = TextBox21
        costbox(21) = TextBox101
        taxbox(21) = TextBox181
        Qtybox(21) = TextBox261
        recvbox(21) = TextBox341

        partbox(22) = TextBox22
        costbox(22) = TextBox102
        taxbox(22) = TextBox182
        Qtybox(22) = TextBox262
        recvbox(22) = TextBox342

        partbox(23) = TextBox23
        costbox(23) = TextBox103
        taxbox(23) = TextBox183
        Qtybox(23) = TextBox263
        recvbox(23) = TextBox343

        partbox(24) = TextBox24
        costbox(24) = TextBox104
        taxbox(24) = TextBox184
        Qtybox(24) = TextBox264
        recvbox(24) = TextBox344

        partbox(25) = TextBox25
        costbox(25) = TextBox105
        taxbox(25) = TextBox185
        Qtybox(25) = TextBox265
        recvbox(25) = TextBox345

        partbox(26) = TextBox26
        costbox(26) = TextBox106
        taxbox(26) = TextBox186
        Qtybox(26) = TextBox266
        recvbox(26) = TextBox346

        partbox(27) = TextBox27
        costbox(27) = TextBox107
        taxbox(27) = TextBox187
        Qtybox(27) = TextBox267
        recvbox(27) = TextBox347

        partbox(28) = TextBox28
        costbox(28) = TextBox108
        taxbox(28) = TextBox188
        Qtybox(28) = TextBox268
        recvbox(28) = TextBox348

        partbox(29) = TextBox29
        costbox(29) = TextBox109
        taxbox(29) = TextBox189
        Qtybox(29) = TextBox269
        recvbox(29) = TextBox349

        partbox(30) = TextBox30
        costbox(30) = TextBox110
        taxbox(30) = TextBox190
        Qtybox(30) = TextBox270
        recvbox(30) = TextBox350

        partbox(31) = TextBox31
        costbox(31) = TextBox111
        taxbox(31) = TextBox191
        Qtybox(31) = TextBox271
        recvbox(31) = TextBox351

        partbox(32) = TextBox32
        costbox(32) = TextBox112
        taxbox(32) = TextBox192
        Qtybox(32) = TextBox272
        recvbox(32) = TextBox352

        partbox(33) = TextBox33
        costbox(33) = TextBox113
        taxbox(33) = TextBox193
        Qtybox(33) = TextBox273
        recvbox(33) = TextBox353

        partbox(34) = TextBox34
        costbox(34) = TextBox114
        taxbox(34) = TextBox194
        Qtybox(34) = TextBox274
        recvbox(34) = TextBox354

        partbox(35) = TextBox35
        costbox(35) = TextBox115
        taxbox(35) = TextBox195
        Qtybox(35) = TextBox275
        recvbox(35) = TextBox355

        partbox(36) = TextBox36
        costbox(36) = TextBox116
        taxbox(36) = TextBox196
        Qtybox(36) = TextBox276
        recvbox(36) = TextBox356

        partbox(37) = TextBox37
        costbox(37) = TextBox117
        taxbox(37) = TextBox197
        Qtybox(37) = TextBox277
        recvbox(37) = TextBox357

        partbox(38) = TextBox38
        costbox(38) = TextBox118
        taxbox(38) = TextBox198
        Qtybox(38) = TextBox278
        recvbox(38) = TextBox358

        partbox(39) = TextBox39
        costbox(39) = TextBox119
        taxbox(39) = TextBox199
        Qtybox(39) = TextBox279
        recvbox(39) = TextBox359

        partbox(40) = TextBox40
        costbox(40) = TextBox120
        taxbox(40) = TextBox200
        Qtybox(40) = TextBox280
        recvbox(40) = TextBox360

        partbox(41) = TextBox41
        costbox(41) = TextBox121
        taxbox(41) = TextBox201
        Qtybox(41) = TextBox281
        recvbox(41) = TextBox361

        partbox(42) = TextBox42
        costbox(42) = TextBox122
        taxbox(42) = TextBox202
        Qtybox(42) = TextBox282
        recvbox(42) = TextBox362

        partbox(43) = TextBox43
        costbox(43) = TextBox123
        taxbox(43) = TextBox203
        Qtybox(43) = TextBox283
        recvbox(43) = TextBox363

        partbox(44) = TextBox44
        costbox(44) = TextBox124
        taxbox(44) = TextBox204
        Qtybox(44) = TextBox284
        recvbox(44) = TextBox364

        partbox(45) = TextBox45
        costbox(45) = TextBox125
        taxbox(45) = TextBox205
        Qtybox(45) = TextBox285
        recvbox(45) = TextBox365

        partbox(46) = TextBox46
        costbox(46) = TextBox126
        taxbox(46) = TextBox206
        Qtybox(46) = TextBox286
        recvbox(46) = TextBox366

        partbox(47) = TextBox47
        costbox(47) = TextBox127
        taxbox(47) = TextBox207
        Qtybox(47) = TextBox287
        recvbox(47) = TextBox367

        partbox(48) = TextBox48
        costbox(48) = TextBox128
        taxbox(48) = TextBox208
        Qtybox(48) = TextBox288
        recvbox(48) = TextBox368

        partbox(49) = TextBox49
        costbox(49) = TextBox129
        taxbox(49) = TextBox209
        Qtybox(49) = TextBox289
        recvbox(49) = TextBox369

        partbox(50) = TextBox50
        costbox(50) = TextBox130
        taxbox(50) = TextBox210
        Qtybox(50) = TextBox290
        recvbox(50) = TextBox370

        partbox(51) = TextBox51
        costbox(51) = TextBox131
        taxbox(51) = TextBox211
        Qtybox(51) = TextBox291
        recvbox(51) = TextBox371

        partbox(52) = TextBox52
        costbox(52) = TextBox132
        taxbox(52) = TextBox212
        Qtybox(52) = TextBox292
        recvbox(52) = TextBox372

        partbox(53) = TextBox53
        costbox(53) = TextBox133
        taxbox(53) = TextBox213
        Qtybox(53) = TextBox293
        recvbox(53) = TextBox373

        partbox(54) = TextBox54
        costbox(54) = TextBox134
        taxbox(54) = TextBox214
        Qtybox(54) = TextBox294
        recvbox(54) = TextBox374

        partbox(55) = TextBox55
        costbox(55) = TextBox135
        taxbox(55) = TextBox215
        Qtybox(55) = TextBox295
        recvbox(55) = TextBox375

        partbox(56) = TextBox56
        costbox(56) = TextBox136
        taxbox(56) = TextBox216
        Qtybox(56) = TextBox296
        recvbox(56) = TextBox376

        partbox(57) = TextBox57
        costbox(57) = TextBox137
        taxbox(57) = TextBox217
        Qtybox(57) = TextBox297
        recvbox(57) = TextBox377

        partbox(58) = TextBox58
        costbox(58) = TextBox138
        taxbox(58) = TextBox218
        Qtybox(58) = TextBox298
        recvbox(58) = TextBox378

        partbox(59) = TextBox59
        costbox(59) = TextBox139
        taxbox(59) = TextBox219
        Qtybox(59) = TextBox299
        recvbox(59) = TextBox379

        partbox(60) = TextBox60
        costbox(60) = TextBox140
        taxbox(60) = TextBox220
        Qtybox(60) = TextBox300
        recvbox(60) = TextBox380

        partbox(61) = TextBox61
        costbox(61) = TextBox141
        taxbox(61) = TextBox221
        Qtybox(61) = TextBox301
        recvbox(61) = TextBox381

        partbox(62) = TextBox62
        costbox(62) = TextBox142
        taxbox(62) = TextBox222
        Qtybox(62) = TextBox302
        recvbox(62) = TextBox382

        partbox(63) = TextBox63
        costbox(63) = TextBox143
        taxbox(63) = TextBox223
        Qtybox(63) = TextBox303
        recvbox(63) = TextBox383

        partbox(64) = TextBox64
        costbox(64) = TextBox144
        taxbox(64) = TextBox224
        Qtybox(64) = TextBox304
        recvbox(64) = TextBox384

        partbox(65) = TextBox65
        costbox(65) = TextBox145
        taxbox(65) = TextBox225
        Qtybox(65) = TextBox305
        recvbox(65) = TextBox385

        partbox(66) = TextBox66
        costbox(66) = TextBox146
        taxbox(66) = TextBox226
        Qtybox(66) = TextBox306
        recvbox(66) = TextBox386

        partbox(67) = TextBox67
        costbox(67) = TextBox147
        taxbox(67) = TextBox227
        Qtybox(67) = TextBox307
        recvbox(67) = TextBox387

        partbox(68) = TextBox68
        costbox(68) = TextBox148
        taxbox(68) = TextBox228
        Qtybox(68) = TextBox308
        recvbox(68) = TextBox388

        partbox(69) = TextBox69
        costbox(69) = TextBox149
        taxbox(69) = TextBox229
        Qtybox(69) = TextBox309
        recvbox(69) = TextBox389

        partbox(70) = TextBox70
        costbox(70) = TextBox150
        taxbox(70) = TextBox230
        Qtybox(70) = TextBox310
        recvbox(70) = TextBox390

        partbox(71) = TextBox71
        costbox(71) = TextBox151
        taxbox(71) = TextBox231
        Qtybox(71) = TextBox311
        recvbox(71) = TextBox391

        partbox(72) = TextBox72
        costbox(72) = TextBox152
        taxbox(72) = TextBox232
        Qtybox(72) = TextBox312
        recvbox(72) = TextBox392

        partbox(73) = TextBox73
        costbox(73) = TextBox153
        taxbox(73) = TextBox233
        Qtybox(73) = TextBox313
        recvbox(73) = TextBox393

        partbox(74) = TextBox74
        costbox(74) = TextBox154
        taxbox(74) = TextBox234
        Qtybox(74) = TextBox314
        recvbox(74) = TextBox394

        partbox(75) = TextBox75
        costbox(75) = TextBox155
        taxbox(75) = TextBox235
        Qtybox(75) = TextBox315
        recvbox(75) = TextBox395

        partbox(76) = TextBox76
        costbox(76) = TextBox156
        taxbox(76) = TextBox236
        Qtybox(76) = TextBox316
        recvbox(76) = TextBox396

        partbox(77) = TextBox77
        costbox(77) = TextBox157
        taxbox(77) = TextBox237
        Qtybox(77) = TextBox317
        recvbox(77) = TextBox397

        partbox(78) = TextBox78
        costbox(78) = TextBox158
        taxbox(78) = TextBox238
        Qtybox(78) = TextBox318
        recvbox(78) = TextBox398

        partbox(79) = TextBox79
        costbox(79) = TextBox159
        taxbox(79) = TextBox239
        Qtybox(79) = TextBox319
        recvbox(79) = TextBox399

        partbox(80) = TextBox80
        costbox(80) = TextBox160
        taxbox(80) = TextBox240
        Qtybox(80) = TextBox320
        recvbox(80) = TextBox400

        ' Slots 1 to 40 take b1 to b40 and slots 41 to 44 take m1 to m4. The caption loop below
        ' writes only to slots 41 to 44.
        hotbut(1) = b1
        hotbut(2) = b2
        hotbut(3) = b3
        hotbut(4) = b4
        hotbut(5) = b5
        hotbut(6) = b6
        hotbut(7) = b7
        hotbut(8) = b8
        hotbut(9) = b9
        hotbut(10) = b10
        hotbut(11) = b11
        hotbut(12) = b12
        hotbut(13) = b13
        hotbut(14) = b14
        hotbut(15) = b15
        hotbut(16) = b16
        hotbut(17) = b17
        hotbut(18) = b18
        hotbut(19) = b19
        hotbut(20) = b20
        hotbut(21) = b21
        hotbut(22) = b22
        hotbut(23) = b23
        hotbut(24) = b24
        hotbut(25) = b25
        hotbut(26) = b26
        hotbut(27) = b27
        hotbut(28) = b28
        hotbut(29) = b29
        hotbut(30) = b30
        hotbut(31) = b31
        hotbut(32) = b32
        hotbut(33) = b33
        hotbut(34) = b34
        hotbut(35) = b35
        hotbut(36) = b36
        hotbut(37) = b37
        hotbut(38) = b38
        hotbut(39) = b39
        hotbut(40) = b40
        hotbut(41) = m1
        hotbut(42) = m2
        hotbut(43) = m3
        hotbut(44) = m4


        ' The window title is the current directory, a backslash, " Orders - " and bizName.
        Me.Text = CurDir() & "\" & " Orders - " & bizName
        Dim ssize As Size
        ssize = Screen.PrimaryScreen.WorkingArea.Size


        ' The width checked is the working area, which leaves out the taskbar. A narrow screen
        ' only gets a warning, and the form is still set to 1024 by 735.
        If ssize.Width < 1000 Then
            MsgBox("Screen Size is set too Small For Bizz Wizz!  Minimum size is" & " 1024 x 768 Pixels", MsgBoxStyle.Information)
        End If
        Me.Height = 735
        Me.Width = 1024

        ' An empty part file name is shown as "NONE". fileBox_Enter then looks for "NONE.Pbf" in
        ' the file list.
        fileBox.Text = Trim(CompSetup0.PartFileName0)
        If Trim(fileBox.Text) = "" Then
            fileBox.Text = "NONE"
        End If

        ' Several panels share coordinates: StockPanel and EditTopPanel both sit at top 52, and
        ' ViewButPanel, EditButPanel and FindOPTPanel all sit at 720,224. Which one shows depends
        ' on Visible, set here and in stockBut_Click.
        StockPanel.Left = 0
        StockPanel.Top = 52
        StockPanel.Height = 175

        EditTopPanel.Left = 0
        EditTopPanel.Top = 52

        TotalsPanel.Top = 272
        TotalsPanel.Left = 720

        ViewButPanel.Top = 224
        ViewButPanel.Left = 720

        EditButPanel.Top = 224
        EditButPanel.Left = 720

        FindOPTPanel.Top = 224
        FindOPTPanel.Left = 720

        Notepanel.Top = 150
        Notepanel.Left = 120
        Notepanel.Width = 741
        Notepanel.Height = 423

        ListSizeLgBut.Left = ListSizeSmBut.Left




        ' Stock mode is off at start; stockBut_Click makes this panel visible.
        StockPanel.Visible = False


        ' BrPan's background marks the normal view; stockBut_Click switches to OrPan's background
        ' and a lighter color for stock mode.
        Me.BackColor = RGB(230, 209, 173)
        Me.BackgroundImage = BrPan.BackgroundImage
        TopPanelEnabled(False)

        Label87.Left = 134
        Label88.Width = 12
        TSuppCk.Checked = False
        allPartsOpt.Checked = True
        AllSuppCk.Checked = True

        FileListBox.Path = NetPath

        EditTopPanel.Visible = True
        ' Row is the current order line, starting at 1. stockBut_Click moves it forward to a free
        ' line.
        Row = 1
        StockPanel.Dock = DockStyle.Top

        loadparts()
        ' Loadhotkeys fills hotkey0, which the caption loop below reads at entries 161 to 164.
        Loadhotkeys("hotkeys.fil", 0, hotln)
        ' Nine button colors, indexed 0 to 8.
        colorbut(0) = Color.DeepPink
        colorbut(1) = Color.Goldenrod
        colorbut(2) = Color.Blue
        colorbut(3) = Color.LimeGreen
        colorbut(4) = Color.DeepSkyBlue
        colorbut(5) = Color.DarkGray
        colorbut(6) = Color.Tomato
        colorbut(7) = Color.MediumOrchid
        colorbut(8) = Color.DarkOrange

        ' I - 120 maps hotkey entries 161 to 164 onto hotbut 41 to 44, so I = 163 sets the caption
        ' of hotbut(43), which is m3. Trim removes surrounding spaces from the stored caption.
        For I = 161 To 164
            hotbut(I - 120).Text = Trim(hotkey0(I).caption0)
        Next
        ' ReDim gives salesmonth0 indexes 0 to 12, which is 13 elements, and drops any earlier
        ' contents.
        ReDim salefileRec0.salesmonth0(12)

    End Sub

    ''' <summary>
    ''' This fires on both show and hide, but only showing does any work. The labels are read again
    ''' from AllSetup0 every time, so setup changes appear the next time the form is shown.
    ''' </summary>
    Private Sub ordTopForm_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' DoEvents lets pending window messages run before the boxes are refilled.
            Application.DoEvents()
            JobL.Text = "Job No."

            CodeL.Text = Trim(AllSetup0.OrdCodeName0)
            SpareL.Text = Trim(AllSetup0.OrdSpareName0)
            ViewButPanel.Height = 306
            ReturnBut.Visible = False
            fillOrderBoxs()
            ' A positive newinvtag sends the form straight into edit mode after the boxes are
            ' filled.
            If newinvtag > 0 Then editBut_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Both stock buttons come here. An open note panel is closed first. With InvMode 0 the form
    ''' tries to enter edit mode; if InvMode is still 0 afterward, stock mode is not entered.
    ''' </summary>
    Private Sub stockBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StockBut.Click, stock2But.Click
        If Notepanel.Visible Then noteexitBut_Click(Nothing, Nothing)
        If InvMode = 0 Then editBut_Click(sender, e)
        If InvMode = 0 Then Exit Sub


        ' A line counts as used if its part number or name is not blank, or if its cost or
        ' received quantity is not zero. If the current Row is already free, the search is skipped
        ' and Row stays where it is.
        If Trim(ivlist0(Row).partnum0) <> "" Or Trim(ivlist0(Row).partname0) <> "" Or Val(ivlist0(Row).cost0) <> 0 _
           Or Val(ivlist0(Row).CurrQtyRecv0) <> 0 Then

line:
            If Row < 80 Then
                partbox(Row).BackColor = RGB(240, 240, 240)
                costbox(Row).BackColor = RGB(240, 240, 240)
                taxbox(Row).BackColor = RGB(240, 240, 240)
                Qtybox(Row).BackColor = RGB(240, 240, 240)
                recvbox(Row).BackColor = RGB(240, 240, 240)
                Row = Row + 1

                ' Only the new row's part box turns white, and only while the form is in a mode
                ' above 0 and the order status is neither "P" nor "D". Otherwise it stays grey
                ' like the other columns.
                If InvMode > 0 And IvTopRec0.Stat0 <> "P" And IvTopRec0.Stat0 <> "D" Then
                    partbox(Row).BackColor = Color.White
                Else
                    partbox(Row).BackColor = RGB(240, 240, 240)
                End If
                costbox(Row).BackColor = RGB(240, 240, 240)
                taxbox(Row).BackColor = RGB(240, 240, 240)
                Qtybox(Row).BackColor = RGB(240, 240, 240)
                recvbox(Row).BackColor = RGB(240, 240, 240)
            Else
                MsgBox("BW did not find a blank line on this Order or Order full")
                editBut_Click(Nothing, Nothing)
                Exit Sub
            End If

            If Trim(ivlist0(Row).partnum0) <> "" Or Trim(ivlist0(Row).partname0) <> "" Or Val(ivlist0(Row).cost0) <> 0 _
 Or Val(ivlist0(Row).CurrQtyRecv0) <> 0 Then GoTo line
        End If

        ' AllSetup.fil is read again before the stock options are applied.
        loadone("AllSetup.fil", 0, 1, 6, 1024)
        Label100.BackColor = RGB(215, 167, 77)
        Label98.BackColor = RGB(215, 167, 77)
        Label99.BackColor = RGB(215, 167, 77)
        Label102.BackColor = RGB(215, 167, 77)
        Label101.BackColor = RGB(215, 167, 77)
        Label111.BackColor = RGB(215, 167, 77)
        Label112.BackColor = RGB(215, 167, 77)

        ' The stock panel replaces the edit header, and FindOPTPanel takes the place of
        ' EditButPanel at the same spot. AllBut is disabled while in this mode.
        InvMode = 2 'Stock mode
        StockPanel.Visible = True
        EditTopPanel.Visible = False
        EditButPanel.Visible = False
        AllBut.Enabled = False
        FindOPTPanel.Visible = True
        Me.BackColor = RGB(241, 221, 158)
        Me.BackgroundImage = OrPan.BackgroundImage


        ' Each option box is checked only when its CompSetup0 flag is exactly "1"; any other
        ' value, including blank, leaves it unchecked.
        If CompSetup0.OAskQut0 = "1" Then
            askQutCk.Checked = True
        Else
            askQutCk.Checked = False
        End If
        If CompSetup0.OAskPrice0 = "1" Then
            AskPriceCk.Checked = True
        Else
            AskPriceCk.Checked = False
        End If
        If CompSetup0.ReselectScan0 = "1" Then
            scanbackCk.Checked = True
        Else
            scanbackCk.Checked = False
        End If
        If CompSetup0.DontCollate0 = "1" Then
            collateCk.Checked = True
        Else
            collateCk.Checked = False
        End If
        If CompSetup0.findpartnum0 = "1" Then
            partnumCk.Checked = True
        Else
            partnumCk.Checked = False
        End If
        If CompSetup0.findpartdes0 = "1" Then
            descripCk.Checked = True
        Else
            descripCk.Checked = False
        End If
        If CompSetup0.findpartcatalog0 = "1" Then
            catalogCk.Checked = True
        Else
            catalogCk.Checked = False
        End If
        If CompSetup0.findpartgroup0 = "1" Then
            groupCk.Checked = True
        Else
            groupCk.Checked = False
        End If
        If CompSetup0.findpartnote0 = "1" Then
            noteCk.Checked = True
        Else
            noteCk.Checked = False
        End If
        If CompSetup0.OstockListFull0 = "1" Then
            listfullCk.Checked = True
        Else
            listfullCk.Checked = False
        End If
        If CompSetup0.hotkeyshow0 = "1" Then
            hotkeyCk.Checked = True
        Else
            hotkeyCk.Checked = False

        End If
        ' When hotkeys are to be shown, the hotkey panel is opened and m1's page is selected;
        ' otherwise HotkeyExit_Click runs.
        If hotkeyCk.Checked Then
            hotkeyBut_Click(sender, e)
            m1_Click(Nothing, Nothing)
        Else
            HotkeyExit_Click(sender, e)
        End If

        ' DoEvents lets the panel changes finish before the row is selected. Focus still ends on
        ' ScanBox, because it is focused after loadparts.
        Application.DoEvents()
        partbox(Row).Select()

        loadparts()
        ScanBox.Focus()

    End Sub

    ''' <summary>
    ''' Entering the file box disables it and lays FileListBox over it at the same top-left corner.
    ''' </summary>
    Private Sub fileBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles fileBox.Enter

        fileBox.Enabled = False
        FileListBox.Height = 164

        FileListBox.Width = 152
        FileListBox.Top = fileBox.Top
        FileListBox.Left = fileBox.Left
        FileListBox.Visible = True
        FileListBox.Refresh()

        ' Each item is selected in turn until one matches the current name plus ".Pbf", ignoring
        ' case. With no match the last item stays selected, and an empty list runs no pass.
        For I = 0 To FileListBox.Items.Count - 1
            FileListBox.SetSelected(I, True)
            If UCase(Trim(FileListBox.Text)) = UCase(Trim(fileBox.Text) + ".Pbf") Then
                Exit For
            End If
        Next I

        FileListBox.Focus()

    End Sub

    Private Sub FileListBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FileListBox.KeyDown
        ' Pressing Enter in the list acts the same as a double click.
        If e.KeyData = Keys.Enter Then
            FileListBox_DoubleClick(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' On Error Resume Next makes any runtime error in this handler skip to the next statement, so
    ''' the list is still hidden and the box enabled even if a step fails.
    ''' </summary>
    Private Sub FileListBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileListBox.DoubleClick
        On Error Resume Next

        If FileListBox.SelectedIndex > -1 And Trim(FileListBox.Text) <> "" Then
            Dim partFile As String = Trim(FileListBox.Text)
            ' The last four characters are cut off, for example "STOCK.Pbf" becomes "STOCK", and
            ' the result is passed through BCaseF before it is stored.
            partFile = BCaseF(Mid(partFile, 1, Len(partFile) - 4))
            fileBox.Text = partFile
            CompSetup0.PartFileName0 = partFile
            ' The new name is written to a setup file named after the computer, so each machine
            ' keeps its own part file choice. loadparts then reloads from the new file.
            saveone("OrdSetup" & computer & ".fil", 0, 1, 7, compsetupln)
            loadparts()
            FileListBox.Visible = False
            fileBox.Enabled = True
            Exit Sub
        Else
            ' With nothing selected, or a blank entry, the part file stays unchanged and the
            ' cursor goes back to ScanBox.
            FileListBox.Visible = False
            fileBox.Enabled = True
            MsgBox("No File was selected")
            ScanBox.Select()
        End If

    End Sub


End Class
