' Runs the order form's hot-key button panel, its stock-list option toggles and a customer email
' action. The hot-key records in hotkey0 are shown on 40 buttons across four menu pages. The
' hotmenu offset (0, 40, 80 or 120), set by m1–m4, is added to each button's tag to find its
' record, and records 161–164 hold each menu's stock file and caption. A left click on a button
' applies that record's find flags and mode, fills ScanBox and may jump the parts list and run the
' scan. It then puts the company defaults back. Option Strict Off is what allows the late-bound
' sender.text and sender.tag calls used throughout.
Option Strict Off
Option Explicit On
Imports System.IO
Imports C1.Win.C1Spell
 
Partial Public Class ordTopForm
   Inherits System.Windows.Forms.Form
   ''' <summary>
   ''' One handler serves four text boxes; when focus leaves, the box text is rewritten through
   ''' BCaseF.
   ''' </summary>
   Private Sub namebox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles namebox.Leave, contactBox.Leave, firstBox.Leave, addBox.Leave
       sender.text = BCaseF(sender.text.ToString)
   End Sub
   ''' <summary>
   ''' helpbox shows the Tag of the control under the pointer; the panel and list MouseEnter
   ''' handlers below do the same after their resizing.
   ''' </summary>
   Private Sub AllBut_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllBut.MouseEnter
       helpbox.Text = sender.tag
   End Sub
   ''' <summary>
   ''' Loads the customer record numbered by the current invoice's account field into the shared
   ''' customer buffer, so cEmailCust reads that customer's email0.
   ''' </summary>
   Private Sub CEmailBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CEmailBut.Click
       custrecnum = Val(IvTopRec0.Actnum0)
       rwmod.loadone("SNamedata.bw1", 0, custrecnum, 10, ordModule.custln)
       cEmailCust()
   End Sub
   ''' <summary>
   ''' Fills EmailForm from the pin setup and header text, then sends either through Outlook with no
   ''' dialog or through the dialog and SMTP. A failed SMTP send returns to the dialog, and
   ''' Attachments is set back to Nothing on every way out.
   ''' </summary>
   Public Sub cEmailCust()
       EmailForm.lheadCk.Visible = True
       EmailForm.lheadCk.Checked = True
       EmailForm.Host = Trim(pinSetup0.EmailSMTP0) & " "
       EmailForm.From = Trim(pinSetup0.EmailAdd0) & " "
       ' With no sender address configured, the sender falls back to the HEAD0(6) text.
       If Trim(pinSetup0.EmailAdd0) = "" Then EmailForm.From = Trim(HEAD0(6).textdata0)
       EmailForm.To = custrec0.email0
       EmailForm.Subject = "Mail From " & Trim(HEAD0(1).textdata0)
       EmailForm.Message = vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
' Retry point: a failed SMTP send jumps back here, blanks the HTML body and shows the dialog
' again, so this path ends only on Cancel or a send that reports no error.
LoopMHTML:
       EmailForm.HTMLMessage = " "
       ' A nonzero useOutlook0 skips the dialog entirely and goes to the Outlook branch.
       If Val(pinSetup0.useOutlook0) <> 0 Then GoTo MstMail
       EmailForm.ShowDialog()
       Me.Visible = True
       Me.BringToFront()
       ' Cancel leaves without sending, after clearing attachments, the cursor and emailPanel.
       If EmailForm.DialogResult = Windows.Forms.DialogResult.Cancel Then
           EmailForm.Attachments = Nothing
           Me.Cursor = Cursors.Default
           emailPanel.Visible = False
           Exit Sub
       End If

       Me.Cursor = Cursors.WaitCursor
       ' DoEvents lets the wait cursor paint before the send blocks the UI thread.
       Windows.Forms.Application.DoEvents()
       Dim AddCC As String = "", Toemail As String = ""
       I = EmailForm.ToTxt.Text.IndexOf(",")
       If I > 0 Then Toemail = EmailForm.ToTxt.Text.Substring(0, I) : AddCC = Trim(EmailForm.ToTxt.Text.Substring(I + 1)) Else Toemail = EmailForm.ToTxt.Text

       ' Sends what was typed in the dialog (FromTxt, SubjectTxt) rather than the preset From and
       ' Subject; any result other than None counts as a failure.
       If EmailForm.SendSMTPEmail(Trim(pinSetup0.EmailSMTP0), EmailForm.Message, EmailForm.HTMLMessage, EmailForm.FromTxt.Text, Toemail, AddCC, EmailForm.SubjectTxt.Text, EmailForm.Attachments) <> EmailForm.EmailModError.None Then
           MsgBox("ERROR in sending mail please check the " & [Rub], MsgBoxStyle.Critical, "EMAIL ERROR")
           emailPanel.Visible = False
           Me.Cursor = Cursors.Default
           ' Copies the typed body back into Message so the dialog shown again keeps the user's
           ' text.
           EmailForm.Message = EmailForm.MessageTxt.Text
           GoTo LoopMHTML
       End If
       Me.Cursor = Cursors.Default
       GoTo EndMail
MstMail:
       ' Outlook branch: the body is the letterhead HTML with attachLHeadFile set, sent to the
       ' preset To and Subject.
       EmailForm.Message = EmailForm.letterheadhtml()
       EmailForm.attachLHeadFile = True
       EmailForm.SendOutlookEmail(Trim(EmailForm.Message) & "<BR>", " ", EmailForm.To, EmailForm.Subject, EmailForm.Attachments)
EndMail:
       EmailForm.Attachments = Nothing
       emailPanel.Visible = False
       Me.Cursor = Cursors.Default
   End Sub

   ''' <summary>
   ''' Undoes the layout set by hotkeyBut_Click: the bottom panel goes back to 422, and a tall stock
   ''' panel fills the form again while a short one returns to 175.
   ''' </summary>
   Private Sub HotkeyExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HotkeyExit.Click
       HotKeyPanel.Visible = False
       invBotPanel.Height = 422
       If StockPanel.Height > 300 Then StockPanel.Dock = System.Windows.Forms.DockStyle.Fill Else StockPanel.Height = 175
   End Sub

   ''' <summary>
   ''' Shows the current invoice through viewBut_Click first, clears newinvtag, then runs the full
   ''' payment on it.
   ''' </summary>
   Private Sub pay2but_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pay2but.Click
       viewBut_Click(sender, e)
       newinvtag = 0
       PayInvBut_Click(sender, e)
   End Sub
   ''' <summary>
   ''' Same order as pay2but_Click, but ends in the part-payment handler.
   ''' </summary>
   Private Sub partpayBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles partpayBut.Click
       viewBut_Click(sender, e)
       newinvtag = 0
       PartFillBut_Click(sender, e)
   End Sub

   ''' <summary>
   ''' Puts the fixed code "BW" into ScanBox and runs the scan on it.
   ''' </summary>
   Private Sub b5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
       ScanBox.Text = "BW"
       OkScanBut_Click(sender, e)
   End Sub

   ''' <summary>
   ''' The checkbox's new state decides whether the hot-key panel is shown or hidden.
   ''' </summary>
   Private Sub hotkeyCk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
       If hotkeyCk.Checked Then hotkeyBut_Click(sender, e) Else HotkeyExit_Click(sender, e)
   End Sub
   ''' <summary>
   ''' Page 1: hotmenu 0, so hotbut(1..40) show records 1–40 with border colours from colorbut. If
   ''' record 161 names a stock file that differs (ignoring case) from fileBox, that file is
   ''' selected and the parts reloaded. Gold marks the active menu.
   ''' </summary>
   Private Sub m1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m1.Click
       hotmenu = 0
       For I = 1 To 40
           hotbut(I).Text = Trim(hotkey0(I).caption0)
           hotbut(I).FlatAppearance.BorderColor = colorbut(Val(hotkey0(I).color0))
       Next
       If Trim(hotkey0(161).finddata0) <> "" Then If UCase(Trim(fileBox.Text)) <> UCase(Trim(hotkey0(161).finddata0)) Then fileBox.Text = Trim(hotkey0(161).finddata0) : Call loadparts()
       m1.BackColor = Color.Gold
       m2.BackColor = Color.Transparent
       m3.BackColor = Color.Transparent
       m4.BackColor = Color.Transparent
   End Sub

   Private Sub m2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m2.Click
       hotmenu = 40
       For I = 41 To 80
           hotbut(I - hotmenu).Text = Trim(hotkey0(I).caption0)
           hotbut(I - hotmenu).FlatAppearance.BorderColor = colorbut(Val(hotkey0(I).color0))
       Next
       If Trim(hotkey0(162).finddata0) <> "" Then If UCase(Trim(fileBox.Text)) <> UCase(Trim(hotkey0(162).finddata0)) Then fileBox.Text = Trim(hotkey0(162).finddata0) : loadparts()
       m1.BackColor = Color.Transparent
       m2.BackColor = Color.Gold
       m3.BackColor = Color.Transparent
       m4.BackColor = Color.Transparent
   End Sub

   ''' <summary>
   ''' Page 3 shows records 81–120 on buttons 1–40; record 163 holds its stock file.
   ''' </summary>
   Private Sub m3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m3.Click
       hotmenu = 80
       For I = 81 To 120
           hotbut(I - hotmenu).Text = Trim(hotkey0(I).caption0)
           hotbut(I - hotmenu).FlatAppearance.BorderColor = colorbut(Val(hotkey0(I).color0))
       Next
       If Trim(hotkey0(163).finddata0) <> "" Then If UCase(Trim(fileBox.Text)) <> UCase(Trim(hotkey0(163).finddata0)) Then fileBox.Text = Trim(hotkey0(163).finddata0) : loadparts()
       m1.BackColor = Color.Transparent
       m2.BackColor = Color.Transparent
       m3.BackColor = Color.Gold
       m4.BackColor = Color.Transparent
   End Sub

   ''' <summary>
   ''' Page 4 shows records 121–160 on buttons 1–40; record 164 holds its stock file.
   ''' </summary>
   Private Sub m4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m4.Click
       hotmenu = 120
       For I = 121 To 160
           hotbut(I - hotmenu).Text = Trim(hotkey0(I).caption0)
           hotbut(I - hotmenu).FlatAppearance.BorderColor = colorbut(Val(hotkey0(I).color0))
       Next
       If Trim(hotkey0(164).finddata0) <> "" Then If UCase(Trim(fileBox.Text)) <> UCase(Trim(hotkey0(164).finddata0)) Then fileBox.Text = Trim(hotkey0(164).finddata0) : loadparts()
       m1.BackColor = Color.Transparent
       m2.BackColor = Color.Transparent
       m3.BackColor = Color.Transparent
       m4.BackColor = Color.Gold
   End Sub

   ''' <summary>
   ''' Toggles the panel. Showing it shrinks invBotPanel to 213, docks a tall stock panel at the top
   ''' at 408, places the panel at 460 and always opens on menu 1. Focus ends on ScanBox either way.
   ''' </summary>
   Private Sub hotkeyBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hotkeyBut.Click
       If HotKeyPanel.Visible = False Then
           HotKeyPanel.Visible = True
           invBotPanel.Height = 213
           If StockPanel.Height > 300 Then StockPanel.Dock = System.Windows.Forms.DockStyle.Top : StockPanel.Height = 408
           HotKeyPanel.Top = 460
           HotKeyPanel.Left = 0
           m1_Click(Nothing, Nothing)
           partbox(Row).Select()
           ScanBox.Select()
       Else
           HotkeyExit_Click(sender, e)
           ScanBox.Select()
       End If
   End Sub

   ''' <summary>
   ''' The record is the button's tag plus the page offset, e.g. tag 5 on menu 3 (hotmenu 80) gives
   ''' record 85.
   ''' </summary>
   Private Sub b1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles b1.MouseDown, b10.MouseDown, b11.MouseDown, b12.MouseDown, b13.MouseDown, b14.MouseDown, _
           b15.MouseDown, b16.MouseDown, b17.MouseDown, b18.MouseDown, b19.MouseDown, b2.MouseDown, b20.MouseDown, b21.MouseDown, b22.MouseDown, b23.MouseDown, b24.MouseDown, b25.MouseDown, b26.MouseDown, b27.MouseDown, b28.MouseDown, b29.MouseDown, b3.MouseDown, _
           b30.MouseDown, b31.MouseDown, b32.MouseDown, b33.MouseDown, b34.MouseDown, b35.MouseDown, b36.MouseDown, b37.MouseDown, b38.MouseDown, b39.MouseDown, b4.MouseDown, b40.MouseDown, b5.MouseDown, b6.MouseDown, b7.MouseDown, b8.MouseDown, b9.MouseDown
       Dim hotIndex As Integer
       hotIndex = Val(sender.tag) + hotmenu
       ' A right click edits the record, then re-runs the active menu's click so the new caption
       ' and colour show.
       If e.Button = Windows.Forms.MouseButtons.Right Then
           HotKeyEditForm.hotindex = hotIndex
           HotKeyEditForm.ShowDialog()
           Me.BringToFront()
           If hotmenu = 0 Then m1_Click(sender, e)
           If hotmenu = 40 Then m2_Click(sender, e)
           If hotmenu = 80 Then m3_Click(sender, e)
           If hotmenu = 120 Then m4_Click(sender, e)
       Else
           ' A left click: the flags are stored as "1" strings, and each find checkbox is set from
           ' this record for the coming scan.
           If hotkey0(hotIndex).fullList0 = "1" Then ListSizeLgBut_Click(sender, e)
           If hotkey0(hotIndex).AskQut0 = "1" Then askQutCk.Checked = True Else askQutCk.Checked = False
           If hotkey0(hotIndex).AskPrice0 = "1" Then AskPriceCk.Checked = True Else AskPriceCk.Checked = False
           If hotkey0(hotIndex).findpartnum0 = "1" Then partnumCk.Checked = True Else partnumCk.Checked = False
           If hotkey0(hotIndex).findpartdes0 = "1" Then descripCk.Checked = True Else descripCk.Checked = False
           If hotkey0(hotIndex).findpartcatalog0 = "1" Then catalogCk.Checked = True Else catalogCk.Checked = False
           If hotkey0(hotIndex).findpartgroup0 = "1" Then groupCk.Checked = True Else groupCk.Checked = False
           If hotkey0(hotIndex).findpartnote0 = "1" Then noteCk.Checked = True Else noteCk.Checked = False
           ' hotmode0 1, 2 or 3 selects Scan, Find or Refind; any other value leaves the current
           ' mode checked.
           If Val(hotkey0(hotIndex).hotmode0) = 1 Then ScanCk.Checked = True
           If Val(hotkey0(hotIndex).hotmode0) = 2 Then FindCk.Checked = True
           If Val(hotkey0(hotIndex).hotmode0) = 3 Then RefindCK.Checked = True
           ' exstend0 = 1 appends the record's find text to what is already in ScanBox; otherwise
           ' it replaces it.
           If Val(hotkey0(hotIndex).exstend0) = 1 Then ScanBox.Text = ScanBox.Text & Trim(hotkey0(hotIndex).finddata0) Else ScanBox.Text = Trim(hotkey0(hotIndex).finddata0)
           ' Scan mode with no Precode0: a case-insensitive prefix search over
           ' parttemp0(1..temparayENDI) by part number, first match wins, e.g. "AB" matches
           ' "ab123".
           If Val(hotkey0(hotIndex).hotmode0) = 1 And Val(hotkey0(hotIndex).Precode0) = 0 Then
               keysfind = ScanBox.Text
               For I = 1 To temparayENDI
                   If Mid(UCase(parttemp0(I).partnum0), 1, Len(keysfind)) = UCase(keysfind) Then plistnum = I : Exit For
               Next I
               If I = temparayENDI + 1 Then Beep() : MsgBox("not found", , ) : keysfind = "" : GoTo Defaults
               ' parttemp0 is 1-based while the ListView index is 0-based, hence the minus one.
               plistindex = plistnum - 1
               PartsList.Items.Item(plistindex).Focused = True
               PartsList.Items.Item(plistindex).Selected = True
               PartsList.EnsureVisible(plistindex)
               ' Disabling and re-enabling restarts Timer1's 400 ms countdown from zero.
               Timer1.Enabled = False
               Timer1.Interval = 400
               Timer1.Enabled = True
           End If

           ' Only records with Precode0 of 0 run the scan at once; the others just leave their
           ' text in ScanBox.
           If Val(hotkey0(hotIndex).Precode0) = 0 Then OkScanBut_Click(sender, e)

' Reached whether or not a scan ran: the find options return to the CompSetup0 values, so a hot
' key's flags last for that one scan only. The Scan/Find/Refind mode is not reset here.
Defaults:
           If CompSetup0.OAskQut0 = "1" Then askQutCk.Checked = True Else askQutCk.Checked = False
           If CompSetup0.OAskPrice0 = "1" Then AskPriceCk.Checked = True Else AskPriceCk.Checked = False
           If CompSetup0.findpartnum0 = "1" Then partnumCk.Checked = True Else partnumCk.Checked = False
           If CompSetup0.findpartdes0 = "1" Then descripCk.Checked = True Else descripCk.Checked = False
           If CompSetup0.findpartcatalog0 = "1" Then catalogCk.Checked = True Else catalogCk.Checked = False
           If CompSetup0.findpartgroup0 = "1" Then groupCk.Checked = True Else groupCk.Checked = False
           If CompSetup0.findpartnote0 = "1" Then noteCk.Checked = True Else noteCk.Checked = False
           If CompSetup0.DontCollate0 = "1" Then collateCk.Checked = True Else collateCk.Checked = False
           ScanBox.Select()
       End If
   End Sub

   Private Sub b40_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b40.MouseEnter, b39.MouseEnter, b38.MouseEnter, b37.MouseEnter, _
      b26.MouseEnter, b27.MouseEnter, b28.MouseEnter, b29.MouseEnter, b30.MouseEnter, b31.MouseEnter, b32.MouseEnter, b34.MouseEnter, b35.MouseEnter, b36.MouseEnter, _
      b13.MouseEnter, b14.MouseEnter, b15.MouseEnter, b16.MouseEnter, b18.MouseEnter, b19.MouseEnter, b20.MouseEnter, b21.MouseEnter, b22.MouseEnter, b23.MouseEnter, b24.MouseEnter, b25.MouseEnter, _
      b1.MouseEnter, b2.MouseEnter, b3.MouseEnter, b4.MouseEnter, b5.MouseEnter, b6.MouseEnter, b7.MouseEnter, b8.MouseEnter, b9.MouseEnter, b10.MouseEnter, b11.MouseEnter, b12.MouseEnter, b33.MouseEnter, b17.MouseEnter
       helpbox.Text = "To program Hot Keys right click on the button you wish to setup."
   End Sub
   Private Sub m1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m1.MouseEnter, m2.MouseEnter, m3.MouseEnter, m4.MouseEnter
       helpbox.Text = "To program Menu Keys right click on the button you wish to setup."
   End Sub

   Private Sub HotkeyExit_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HotkeyExit.MouseEnter
       helpbox.Text = "Click to hide Hot Keys"
   End Sub

   ''' <summary>
   ''' A right click on a menu button: tags 1–4 map to records 161–164. OK stores the current
   ''' fileBox, and Cancel stores a single space, which the page handlers treat as no file after
   ''' Trim. The record is saved at once.
   ''' </summary>
   Private Sub m1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles m1.MouseDown, m2.MouseDown, m3.MouseDown, m4.MouseDown
       If e.Button = Windows.Forms.MouseButtons.Right Then
           CNT = 160 + Val(sender.tag)

           If MsgBox("Press OK to set this menu to Find or Scan ONLY on the '" & UCase(fileBox.Text) & "' Stock file." & vbCr & _
           "To use a different stock file select the file before changing the menu button." & vbCr & _
            "Press CANCEL to not Specify a file just use the selected one.", MsgBoxStyle.OkCancel + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2, " ") = MsgBoxResult.Cancel Then
               hotkey0(CNT).finddata0 = " "
           Else
               hotkey0(CNT).finddata0 = Trim(fileBox.Text)
           End If
           ' InputBox returns an empty string when cancelled, and that is stored as the caption.
           hotkey0(CNT).caption0 = InputBox("Enter the Caption for this menu button", "HotKey Menu Button Change ", Trim(hotkey0(CNT).caption0))
           rwmod.saveone("hotkeys.fil", 0, CNT, 25, hotln)
           sender.text = Trim(hotkey0(CNT).caption0)
       End If

   End Sub

   ''' <summary>
   ''' Returns focus to ScanBox after an option click; listfullCk and scanbackCk are also handled by
   ''' askQutCk_Click, which does the same.
   ''' </summary>
   Private Sub partnumCk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles catalogCk.Click, descripCk.Click, partnumCk.Click, groupCk.Click, noteCk.Click, listfullCk.Click, scanbackCk.Click, hotkeyCk.Click
       ScanBox.Select()
   End Sub

   Private Sub CrDateBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CrDateBox.Leave
       ' Only the trimmed length is checked: any 10 characters pass, and anything else sends focus
       ' back to the box.
       If Len(Trim(CrDateBox.Text)) <> 10 Then MsgBox("Date format not right Please use DD-MM-YYYY") : CrDateBox.Select()
   End Sub

   ''' <summary>
   ''' The two supplier boxes behave as a pair: checking one unchecks the other, then the parts are
   ''' reloaded.
   ''' </summary>
   Private Sub TSuppCk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSuppCk.Click
       TSuppCk.Checked = True
       AllSuppCk.Checked = False
       loadAllParts()
       ScanBox.Select()
   End Sub

   Private Sub AllSuppCk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllSuppCk.Click
       AllSuppCk.Checked = True
       TSuppCk.Checked = False
       loadAllParts()
       ScanBox.Select()
   End Sub


   ''' <summary>
   ''' The all, reorder and back-order options share one reload of the parts.
   ''' </summary>
   Private Sub allPartsOpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles allPartsOpt.Click, ReOderOpt.Click, BkOrderOpt.Click
       Call loadAllParts()
       ScanBox.Select()
   End Sub

   Private Sub PartsList_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PartsList.MouseEnter
       ' With listfullCk on, more than 6 parts and InvMode 2, the list grows when the pointer
       ' enters it.
       If listfullCk.Checked = True And temparayENDI > 6 And InvMode = 2 Then ListSizeLgBut_Click(Nothing, Nothing)
       ' rf is set by PartsList_MouseLeave, so under the windowsXP0 setting the list is refreshed
       ' once on re-entry.
       If rf = 1 And Utilfile0.windowsXP0 = "1" Then PartsList.Refresh() : rf = 0
       helpbox.Text = sender.tag
   End Sub
   Private Sub StockPanel_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StockPanel.MouseEnter
       ' Moving onto the stock panel shrinks a full-size list back, the counterpart of
       ' PartsList_MouseEnter.
       If listfullCk.Checked = True And InvMode = 2 Then ListSizeSmBut_Click(Nothing, Nothing)
       rf = 0
       helpbox.Text = sender.tag
   End Sub

   Private Sub FindOPTPanel_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindOPTPanel.MouseEnter
       If listfullCk.Checked = True And InvMode = 2 Then ListSizeSmBut_Click(Nothing, Nothing)
       helpbox.Text = sender.tag
   End Sub
   Private Sub emailPanel_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles emailPanel.DoubleClick

       emailPanel.Visible = False
   End Sub

   Private Sub PartsList_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PartsList.Enter
       If listfullCk.Checked = True And temparayENDI > 6 And InvMode = 2 Then ListSizeLgBut_Click(Nothing, Nothing)
   End Sub

   Private Sub PartsList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PartsList.KeyDown
       ' Left or Right in scan mode copies the focused part's number and record into ScanBox and
       ' partrecnum. The text is then selected so the next keystroke overwrites it.
       If e.KeyData = Keys.Left Or e.KeyData = Keys.Right Then
           If ScanCk.Checked = True And Not PartsList.FocusedItem Is Nothing Then
               plistindex = PartsList.FocusedItem.Index
               plistnum = plistindex + 1
               partrecnum = Val(parttemp0(plistnum).recordNum0)
               ScanBox.Text = UCase(Trim(parttemp0(plistnum).partnum0))
           End If
           ScanBox.Select()
           ScanBox.SelectAll()
       End If
   End Sub

   Private Sub PartsList_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartsList.MouseLeave
       rf = 1
   End Sub

   Private Sub StockPanel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles StockPanel.Resize
       ' The 200-pixel threshold picks which size button shows: a tall panel offers shrink, a
       ' short one offers enlarge.
       If StockPanel.Height > 200 Then ListSizeSmBut.Visible = True : ListSizeLgBut.Visible = False Else ListSizeSmBut.Visible = False : ListSizeLgBut.Visible = True
   End Sub

   Private Sub ScanBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScanBox.Enter
       ' Entering ScanBox in scan mode while another column is sorted moves the "*" marker back to
       ' column 1, e.g. "*Price" becomes "Price". It keeps the focused part's record and rebuilds
       ' the list if it holds more than one item.
       If sort <> 1 And ScanCk.Checked = True And Not PartsList.FocusedItem Is Nothing Then
           PartsList.Columns(sort).Text = Mid(PartsList.Columns(sort).Text, 2, Len(PartsList.Columns(sort).Text) - 1)
           sort = 1
           PartsList.Columns(sort).Text = "*" & PartsList.Columns(sort).Text
           plistindex = PartsList.FocusedItem.Index
           plistnum = plistindex + 1
           partrecnum = Val(parttemp0(plistnum).recordNum0)
           If PartsList.Items.Count > 1 Then resetStocklist()
       End If

   End Sub

   Private Sub askQutCk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles askQutCk.Click, AskPriceCk.Click, listfullCk.Click, scanbackCk.Click
       ScanBox.Select()
   End Sub


   Private Sub PhBox_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PhBox.MouseDoubleClick, MobBox.MouseDoubleClick
       ' A double-click on the phone or mobile box dials its text on the configured COM port and
       ' baud rate.
       DialComPort(Trim(pinSetup0.PhComPort0), Trim(pinSetup0.PhBaudRate0), sender.text)
   End Sub
End Class
