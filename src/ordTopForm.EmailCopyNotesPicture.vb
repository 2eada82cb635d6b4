' Event handlers for the order form's toolbar: emailing an order, loading or copying an order by
' prefixed number, saving customer notes and service stamps, opening the document manager, and
' moving or resizing the part picture panel. Most handlers share the form's global state rather
' than passing values: the current book letter Pre, the order number InvNumber, the order record
' IvTopRec0, and the customer record number custrecnum. Dialogs on utilform return their results
' through the shared Rub and K variables, which are read after ShowDialog returns. Handlers that
' leave the current order first call noteexitBut_Click so any open note text is written back.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data
Imports System.Security.Cryptography
Imports System.IO
Imports Outlook = Microsoft.Office.Interop.Outlook
Partial Public Class ordTopForm
    Inherits System.Windows.Forms.Form

    Private Sub EmailBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailBut.Click
        ' Reads only the order's header record first, so the lock tag can be checked before the
        ' full order is loaded.
        loadone(Pre & "ordtop.iv4", 0, InvNumber, 20, IvTopLn)

        ' A tagged order can be opened only after two confirmations: answering Yes to the warning,
        ' then typing OK in any letter case.
        If IvTopRec0.locktag0 = "1" Then
            If MsgBox("This Order is tagged as being edited by another user." & Chr(13) & "Please check, if not press Yes to override tag.", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Exclamation, "Networking Warning") = MsgBoxResult.No Then Exit Sub
            If UCase(InputBox("Type 'OK' to Enter Network Locked Order", " Network Locked Order", "")) <> "OK" Then Exit Sub
        End If

        ' The full order is loaded and shown only once the lock check has passed.
        loadOrder(Pre, InvNumber)

        fillOrderBoxs()
        Cursor = Cursors.WaitCursor
        docType = Val(CompSetup0.ordLayout0)
        emailPanel.Top = 300
        emailPanel.Left = 365

        Label141.Text = " Email Working"
        emailPanel.Visible = True
        utilform.EmailPanel.Visible = True
        utilform.Width = 239
        ' The dialog returns the chosen send option in K; the branches below run only after it
        ' closes.
        utilform.ShowDialog()

        Me.BringToFront()
        ' K = 0 means no option was chosen, so the cursor is restored and nothing is sent.
        If K = 0 Then
            Cursor = Cursors.Default
            Me.Show()
            Exit Sub
        End If

        ' An order that has been neither printed nor emailed has its date reset to today, so it
        ' carries the date it is first sent.
        If YesPrintedCk.Checked = False And YesEmailedCk.Checked = False Then
            IvTopRec0.IDay0 = dateday0
            IvTopRec0.IMonth0 = datemonth0
            IvTopRec0.IYear0 = dateyear0
            DayBox.Text = Trim(IvTopRec0.IDay0)
            MonBox.Text = Trim(IvTopRec0.IMonth0)
            YearBox.Text = Trim(IvTopRec0.IYear0)
        End If
        ' emailType keeps K so the send choice stays available after this handler returns.
        printToT = 6
        emailType = K
        ' Options 1 and 3 build the email through listform.emailRemit, and options 2 and 4 through
        ' listform.exportToEmail. Any other K value exits without sending.
        If K = 1 Then
            ' The shared row counters and running totals are zeroed so output starts on page 1
            ' with empty totals.
            J = 0
            I = 0
            pageNum = 1
            temptot = 0
            tot = 0
            subtot = 0
            Gtot = 0
            ' The form is disabled while listform builds the email, which blocks edits to the
            ' order mid-build.
            Me.Enabled = False
            listform.emailRemit()

            Me.Enabled = True
            Cursor = Cursors.Default
            emailPanel.Visible = False
            ' A Cancel result on EmailForm leaves the emailed flag untouched. Any other result
            ' marks the order as emailed and saves it.
            If EmailForm.DialogResult = Windows.Forms.DialogResult.Cancel Then

            Else
                YesEmailedCk.Checked = True
                IvTopRec0.sentEmail0 = "1"
                saveOrder(Pre, InvNumber)
            End If
            Me.Show()
        ElseIf K = 2 Then
            J = 0
            I = 0
            pageNum = 1
            temptot = 0
            tot = 0
            subtot = 0
            Gtot = 0
            Me.Enabled = False
            listform.exportToEmail()

            Me.Enabled = True
            Cursor = Cursors.Default
            emailPanel.Visible = False
            If EmailForm.DialogResult = Windows.Forms.DialogResult.Cancel Then

            Else
                YesEmailedCk.Checked = True
                IvTopRec0.sentEmail0 = "1"
                saveOrder(Pre, InvNumber)
            End If
            Me.Show()
        ElseIf K = 3 Then
            J = 0
            I = 0
            pageNum = 1
            temptot = 0
            tot = 0
            subtot = 0
            Gtot = 0
            Me.Enabled = False
            listform.emailRemit()

            Me.Enabled = True
            Cursor = Cursors.Default
            emailPanel.Visible = False
            If EmailForm.DialogResult = Windows.Forms.DialogResult.Cancel Then

            Else
                YesEmailedCk.Checked = True
                IvTopRec0.sentEmail0 = "1"
                saveOrder(Pre, InvNumber)
            End If
            Me.Show()
        ElseIf K = 4 Then
            J = 0
            I = 0
            pageNum = 1
            temptot = 0
            tot = 0
            subtot = 0
            Gtot = 0
            Me.Enabled = False
            listform.exportToEmail()

            Me.Enabled = True
            Cursor = Cursors.Default
            emailPanel.Visible = False
            If EmailForm.DialogResult = Windows.Forms.DialogResult.Cancel Then

            Else
                YesEmailedCk.Checked = True
                IvTopRec0.sentEmail0 = "1"
                saveOrder(Pre, InvNumber)
            End If
            Me.Show()
        Else
            ' Reached for any K outside 1 to 4. The cursor and email panel are left as they were.
            Exit Sub
        End If
    End Sub

    Private Sub loadoldBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loadoldBut.Click
        Dim RecF As FileInfo
        If Notepanel.Visible = True Then noteexitBut_Click(Nothing, Nothing)

        ' Book and number are saved first so that a failed lookup can restore the order that was
        ' showing.
        Dim tmpPre As String = Pre
        Dim tmpinvnum As Integer = InvNumber
        ' Reads the current book's order count into InvEndi, so the prompt can offer the last
        ' order in the book.
        loadone(Pre & "OrdTop.iv4", InvEndi, 1, 0, IvTopLn)
        utilform.inputPanel.Visible = True
        utilform.InputLabel.Text = "Load   Order Number"
        utilform.NoteLabel.Visible = True
        utilform.NoteLabel.Text = "Book Prefix must also be entered"
        utilform.TextBox.Text = Pre & InvEndi.ToString
        utilform.Width = 239
        utilform.ShowDialog()
        utilform.NoteLabel.Visible = False
        Me.BringToFront()
        ' An empty entry cancels the load with no sound.
        If Trim(Rub) = "" Then Exit Sub
        Rub = UCase(Trim(Rub))
        ' The first character is the book letter and the rest is the number, so "A123" gives Pre
        ' "A" and InvNumber 123.
        Pre = Mid$(Rub, 1, 1)
        InvNumber = Val(Mid$(Rub, 2, Len(Rub) - 1))
        H = 0
        RecF = New FileInfo(NetPath & Pre & "OrdTop.iv4")
        ' H is the order count of the typed book. It stays 0 when that book's file does not exist.
        If RecF.Exists = True Then loadone(Pre & "ordtop.iv4", H, 1, 0, IvTopLn)
        If (H = 0 Or InvNumber > H) Then
            ' Fallback for an entry with no letter. For "57", Pre becomes "5" and InvNumber 7; no
            ' book "5" exists, so H is 0. Val("57") is 57, so the current book is kept with order
            ' 57. Val of "A123" is 0, so a prefixed entry goes straight to the failure path.
            If Val(Rub) > 0 Then
                Pre = tmpPre
                InvNumber = Val(Rub)
                loadone(Pre & "ordtop.iv4", H, 1, 0, IvTopLn)
                If H = 0 Then Pre = tmpPre : InvNumber = tmpinvnum : GoTo no
            Else
                Pre = tmpPre : InvNumber = tmpinvnum : GoTo no
            End If
        End If
        ' An order number from 1 to H is loaded and shown, and InvEndi is set to that book's
        ' count. Otherwise the saved book and number are put back and the failure path runs.
        If (InvNumber < 1 Or InvNumber > H) Then Pre = tmpPre : InvNumber = tmpinvnum Else InvEndi = H : loadOrder(Pre, InvNumber) : fillOrderBoxs() : Exit Sub
' Failure path: restores InvEndi to the current book's count, then plays a warning sound or beeps
' when sound is turned off.
no:
        loadone(Pre & "OrdTop.iv4", InvEndi, 1, 0, IvTopLn)
        If CompSetup0.Osoundoff0 <> "1" Then

            ' On Error Resume Next lets the handler finish quietly if the sound file cannot be
            ' played.
            On Error Resume Next
            Dim player As New System.Media.SoundPlayer("posnot.wav")
            player.Play()
        Else
            Beep()
        End If
    End Sub

    Private Sub copyBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copyBut.Click
        Dim copyNumber As Integer
        Dim copyPre As String
        If Notepanel.Visible = True Then noteexitBut_Click(Nothing, Nothing)
        loadone(Pre & "OrdTop.iv4", InvEndi, 1, 0, IvTopLn)
        utilform.inputPanel.Visible = True
        utilform.InputLabel.Text = "Copy   Order Number"
        utilform.NoteLabel.Visible = True
        utilform.NoteLabel.Text = "Book Prefix must also be entered"
        ' The prompt starts with the order currently shown as the copy source.
        utilform.TextBox.Text = Pre & InvNumber.ToString
        utilform.Width = 239
        utilform.ShowDialog()
        utilform.NoteLabel.Visible = False
        Me.BringToFront()
        If Trim(Rub) = "" Then Exit Sub
        ' At least a book letter and one digit are needed, so a single character is ignored.
        If Len(Trim(Rub)) < 2 Then Exit Sub
        Rub = UCase(Trim(Rub))
        ' "B12" copies order 12 from book B, which may differ from the current book Pre.
        copyPre = Mid$(Rub, 1, 1)
        copyNumber = Val(Mid$(Rub, 2, Len(Rub) - 1))
        ' This overwrites InvEndi with the source book's count; PasFile and the saved copy reload
        ' the current book's count.
        loadone(copyPre & "OrdTop.iv4", InvEndi, 1, 0, IvTopLn)
        If InvEndi = 0 Then GoTo PasFile
        ' The source number must be between 1 and the source book's count, so a missing or empty
        ' source book is also rejected.
        If (copyNumber < 1 Or copyNumber > InvEndi) Then GoTo PasFile


        ' The source order is loaded into the shared order variables. It is then saved below under
        ' a new number in the current book.
        loadOrdertocopy(copyPre, copyNumber)
        FindEmptyOrder(Pre & "OrdTop.iv4", 0, InvNumber, IvTopLn)
        ' FindEmptyOrder leaves 0 in InvNumber when the current book has no free slot. In that
        ' case the form closes instead of overwriting an order.
        If InvNumber = 0 Then
            MsgBox("Order max size is set to " & AllSetup0.OrdPerBook0 & Chr(13) & "And Order book " & Pre & " is Full!" & Chr(13) & "Please change Book Prefix first.", MsgBoxStyle.Critical)
            FormExitBut_Click(Nothing, Nothing)
            Exit Sub
        End If
        ' The copy's second-page link is cleared. Status P becomes N and C becomes R; any other
        ' status is copied unchanged.
        IvTopRec0.Page2recnum0 = "0"
        If IvTopRec0.Stat0 = "P" Then IvTopRec0.Stat0 = "N"
        If IvTopRec0.Stat0 = "C" Then IvTopRec0.Stat0 = "R"
        ' Runs the stock and sales adjustment on each of the 80 order line slots using the copy's
        ' new status.
        For I = 1 To 80
            AdjustStockAndSales(ivlist0(I), IvTopRec0.Stat0, 0, 0, 1)
        Next I
        IvTopRec0.IPre0 = Pre
        IvTopRec0.IDay0 = dateday0
        IvTopRec0.IMonth0 = datemonth0
        IvTopRec0.IYear0 = dateyear0
        ' The copy gets today's dates and cleared sent and printed flags, so it counts as a fresh
        ' order.
        IvTopRec0.crdate0 = dateyear0 & datemonth0 & dateday0
        IvTopRec0.sentEmail0 = "0"
        IvTopRec0.printStat0 = "0"
        saveOrder(Pre, InvNumber)
        ' Reloads InvEndi for the current book, since the count may have grown with the new order.
        loadone(Pre & "OrdTop.iv4", InvEndi, 1, 0, IvTopLn)

        newinvtag = 1
        fillOrderBoxs()
        ' newinvtag = 1 is set before entering edit mode on the copied order.
        editBut_Click(Nothing, Nothing)


        Exit Sub
' Failure path for a bad source: restores InvEndi for the current book, then gives the warning
' sound or beep.
PasFile:
        loadone(Pre & "OrdTop.iv4", InvEndi, 1, 0, IvTopLn)
        If CompSetup0.Osoundoff0 <> "1" Then


            On Error Resume Next
            Dim player As New System.Media.SoundPlayer("posnot.wav")
            player.Play()
        Else
            Beep()
        End If

    End Sub

    Private Sub ServiceBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServiceBut.Click
        custrecnum = Val(IvTopRec0.Actnum0)
        ' Account numbers below 2 are refused, so customer records 0 and 1 are never stamped.
        If custrecnum < 2 Then
            Beep()
            Exit Sub
        End If
        loadone("SNamedata.bw1", 0, custrecnum, 10, custln)
        ' Stamps the customer record with this order as its last invoice and today as its last
        ' date, in day-month-year order, then writes it back.
        custrec0.lastinv0 = Pre & InvNumber.ToString
        custrec0.lastdate0 = dateday0 & "-" & datemonth0 & "-" & dateyear0
        saveone("SNamedata.bw1", 0, custrecnum, 10, custln)
    End Sub

    Private Sub noteBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles noteBut.Click
        custrecnum = Val(IvTopRec0.Actnum0)
        Notepanel.Visible = True
        ' Loads the note for the order's account. custrecnum is taken again from the order, so the
        ' panel always shows the current order's customer.
        loadone("SNameNote.bw1", 0, custrecnum, 12, 2000)
        NotesBox.Text = Trim(notes0.TextNotes0)
        NotesBox.Focus()
    End Sub

    Private Sub noteexitBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles noteexitBut.Click
        custrecnum = Val(IvTopRec0.Actnum0)
        ' Copies the panel text into the note record and saves it under the same account number,
        ' so other handlers call this to keep open edits.
        notes0.TextNotes0 = NotesBox.Text
        saveone("SNameNote.bw1", 0, custrecnum, 12, 2000)
        Notepanel.Visible = False

    End Sub

    Private Sub AccDocBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccDocBut.Click
        custrecnum = Val(IvTopRec0.Actnum0)
        ' An order with no account number cannot open the document manager.
        If custrecnum < 1 Then
            Beep()
            Exit Sub
        End If
        loadone("SNamedata.bw1", 0, custrecnum, 10, custln)
        docmanform.listNameLabel.Text = "For " & custrec0.name0
        ' The order form is hidden while the document manager is open modally, then shown again.
        ' DocManType 0 marks an account-level session.
        Me.Visible = False
        DocManType = 0
        docmanform.ShowDialog()
        Me.Visible = True
        Me.BringToFront()
        ' The button colour shows the customer record's doc flag as it stands after the dialog
        ' closes.
        If custrec0.doc0 = "1" Then AccDocBut.BackColor = Color.DeepSkyBlue Else AccDocBut.BackColor = Color.Transparent
    End Sub

    Private Sub InvDocBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvDocBut.Click
        custrecnum = Val(IvTopRec0.Actnum0)
        If custrecnum < 1 Then
            Beep()
            Exit Sub
        End If
        loadone("SNamedata.bw1", 0, custrecnum, 10, custln)
        docmanform.listNameLabel.Text = "For " & Pre & InvNumber.ToString & " " & custrec0.name0
        Me.Visible = False
        ' DocManType 1 marks an order-level session, and the label names both the order and the
        ' customer.
        DocManType = 1
        docmanform.ShowDialog()
        Me.Visible = True
        Me.BringToFront()
        ' Both document buttons are coloured from the order's doctag flag after the dialog, so
        ' they always match.
        If IvTopRec0.doctag0 = "1" Then InvDocBut.BackColor = Color.DeepSkyBlue Else InvDocBut.BackColor = Color.Transparent
        If IvTopRec0.doctag0 = "1" Then invDocVBut.BackColor = Color.DeepSkyBlue Else invDocVBut.BackColor = Color.Transparent

    End Sub

    Private Sub invDocVBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles invDocVBut.Click
        InvDocBut_Click(sender, e)
        ' Saves the order after the document dialog, so a change to its doc flag is written to the
        ' book.
        saveOrder(Pre, InvNumber)
    End Sub


    Private Sub PictureBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseClick
        ' A right-click returns the panel to its small size and hides it. Every click, right-click
        ' included, then moves the panel between the upper position (top 66) and the lower
        ' position (top 313).
        If e.Button = MouseButtons.Right Then
            picturePanel.Height = 210
            picturePanel.Width = 245

            picturePanel.Visible = False
        End If
        If picturePanel.Top < 70 Then
            picturePanel.Top = 313
        Else
            picturePanel.Top = 66
        End If
        picturePanel.Left = 740

        picturePanel.Height = 210
        picturePanel.Width = 245
    End Sub

    Private Sub upPicBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles upPicBut.Click
        picturePanel.Top = 66
        picturePanel.Left = 740

        picturePanel.Height = 210
        picturePanel.Width = 245
    End Sub

    Private Sub dnpicBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dnpicbut.Click
        picturePanel.Height = 210
        picturePanel.Width = 245
        picturePanel.Top = 313
        picturePanel.Left = 740
    End Sub

    Private Sub maxpicBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles maxpicBut.Click
        ' Toggles size using width as the test: above 400 counts as enlarged, so the panel returns
        ' to 245 by 210 at (740, 66). Otherwise it grows to 566 by 450 at (420, 66).
        If picturePanel.Width > 400 Then
            picturePanel.Height = 210
            picturePanel.Width = 245
            picturePanel.Top = 66
            picturePanel.Left = 740
        Else
            picturePanel.Top = 66
            picturePanel.Left = 420

            picturePanel.Height = 450
            picturePanel.Width = 566
        End If
    End Sub

    Private Sub picBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBut.Click
        picturePanel.Top = 0
        picturePanel.Left = 0

        ' Fills the form minus a 20-pixel and 40-pixel margin, so the panel stays inside the
        ' window border.
        picturePanel.Width = Me.Width - 20
        picturePanel.Height = Me.Height - 40
    End Sub

    Private Sub exPicbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exPicbut.Click
        picturePanel.Left = 740
        picturePanel.Height = 210
        picturePanel.Width = 245
        ' Hides the panel at its default size and returns focus to the scan box so scanning can
        ' continue.
        picturePanel.Visible = False
        ScanBox.Select()
    End Sub

    Private Sub PicttopPanel_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicttopPanel.MouseDoubleClick
        maxpicBut_Click(sender, Nothing)
    End Sub

    Private Sub showPictBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showPictBut.Click
        Dim ty As String = UCase(Trim(parttemp0(plistnum).partpict0))
        ' Takes the text after the last dot as the extension. With no dot, LastIndexOf returns -1
        ' and the whole name is used.
        ty = ty.Substring(ty.LastIndexOf(".") + 1)

        picturePanel.Visible = False
        ' "photo.jpg" gives "JPG", which InStr finds at position 6. Requiring a position above 1
        ' rejects an empty extension, for which InStr returns 1. The file must also exist in the
        ' Pictures data folder.
        If InStr("-GIF-JPG-JPEG-BMP-WMF-PNG-ICO", ty) > 1 And IO.File.Exists(DataPath("Pictures\" & Trim(parttemp0(plistnum).partpict0))) Then
            PictureBox1.ImageLocation = DataPath("Pictures\" & Trim(parttemp0(plistnum).partpict0))
            ' Load reads the image at once, so the panel is shown with the picture already in
            ' place.
            PictureBox1.Load()
            picturePanel.Top = 66
            picturePanel.Left = 740
            picturePanel.Height = 210
            picturePanel.Width = 245
            picturePanel.Visible = True
            picturePanel.BringToFront()
        Else
        End If
        ScanBox.Select()
    End Sub

    Private Sub Tminbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tminbut.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub tmaxbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmaxbut.Click
        ' Restores the form to a fixed 1024 by 735 size instead of using the window's maximized
        ' state.
        Me.Height = 735
        Me.Width = 1024
    End Sub

    Private Sub helpBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles helpBut.Click
        loadhelp("ortop.htm")
    End Sub
    Private Sub ExitStockBut_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles partnumCk.MouseEnter, descripCk.MouseEnter, catalogCk.MouseEnter, groupCk.MouseEnter, noteCk.MouseEnter, AskPriceCk.MouseEnter, askQutCk.MouseEnter, SavefindsetBut.MouseEnter, loadStockbookBut.MouseEnter, ExitStockBut.MouseEnter, showPictBut.MouseEnter, listfullCk.MouseEnter, scanbackCk.MouseEnter, hotkeyBut.MouseEnter, hotkeyCk.MouseEnter
        ' Every MouseEnter handler below shows the hovered control's Tag in the help box. sender
        ' is an Object, so the Tag lookup is late bound.
        helpbox.Text = sender.tag
    End Sub
    Private Sub SaveBut_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles AccDocBut.MouseEnter, ServiceBut.MouseEnter, stock2But.MouseEnter, wrapBut.MouseEnter, partpayBut.MouseEnter, replaceBut.MouseEnter, emailsaveBut.MouseEnter, VTotBut.MouseEnter, InvDocBut.MouseEnter, SaveBut.MouseEnter, prnSavBut.MouseEnter, spellBut.MouseEnter, noteBut.MouseEnter, CEmailBut.MouseEnter
        helpbox.Text = sender.tag
    End Sub
    Private Sub FormExitBut_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles FormExitBut.MouseEnter, helpbox.MouseEnter, InvDnBut.MouseEnter, InvUpBut.MouseEnter, NewBut.MouseEnter, copyBut.MouseEnter, invDocVBut.MouseEnter, loadoldBut.MouseEnter, EmailBut.MouseEnter, PayInvBut.MouseEnter, viewTotBut.MouseEnter, PartFillBut.MouseEnter, PrnBut.MouseEnter
        helpbox.Text = sender.tag
    End Sub
    Private Sub ScanCk_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListSizeSmBut.MouseEnter, ScanBox.MouseEnter, OkScanBut.MouseEnter, FindCk.MouseEnter, ScanCk.MouseEnter, ListSizeLgBut.MouseEnter, fileBox.MouseEnter, RefindCK.MouseEnter, ReturnBut.MouseEnter, allPartsOpt.MouseEnter, Label109.MouseEnter, Label114.MouseEnter, Label116.MouseEnter, Label118.MouseEnter, Label120.MouseEnter, Label138.MouseEnter, reloadBut.MouseEnter, BkOrderOpt.MouseEnter, ReOderOpt.MouseEnter, AllSuppCk.MouseEnter, TSuppCk.MouseEnter
        helpbox.Text = sender.tag
    End Sub
    Private Sub exPicbut_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter, PicttopPanel.MouseEnter, picBut.MouseEnter, upPicBut.MouseEnter, maxpicBut.MouseEnter, dnpicbut.MouseEnter, exPicbut.MouseEnter
        helpbox.Text = sender.tag
    End Sub
    Private Sub MainAddCk_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilledCk.MouseEnter, OrdCk.MouseEnter, RetDoneCk.MouseEnter, MainAddCk.MouseEnter, DeliveryCk.MouseEnter, YesEmailedCk.MouseEnter, YesPrintedCk.MouseEnter, TypeLabel.MouseEnter, ReturnCk.MouseEnter, SuppCk.MouseEnter
        helpbox.Text = sender.tag
    End Sub
    Private Sub viewBut_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles helpBut.MouseEnter, tmaxbut.MouseEnter, texitbut.MouseEnter, Tminbut.MouseEnter, toplabel.MouseEnter, viewBut.MouseEnter, editBut.MouseEnter, StockBut.MouseEnter, invnumLabel.MouseEnter
        helpbox.Text = sender.tag
    End Sub
    Private Sub TotalsPanel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter, toppanel.MouseEnter, EditTopPanel.MouseEnter, TotalsPanel.MouseEnter, EditButPanel.MouseEnter, ViewButPanel.MouseEnter, Notepanel.MouseEnter
        helpbox.Text = sender.tag
    End Sub
    Private Sub namebox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles namebox.MouseEnter, firstBox.MouseEnter, contactBox.MouseEnter, PhBox.MouseEnter, CityBox.MouseEnter, addBox.MouseEnter, PostBox.MouseEnter, MobBox.MouseEnter, FaxBox.MouseEnter, OrdBox.MouseEnter, CodeBox.MouseEnter, SpareBox.MouseEnter, CrDateBox.MouseEnter, STaxBox.MouseEnter, jobBox.MouseEnter, TermBox.MouseEnter, AgeBox.MouseEnter, YearBox.MouseEnter, MonBox.MouseEnter, DayBox.MouseEnter, StaffBox.MouseEnter
        helpbox.Text = sender.tag
    End Sub


    Private Sub replaceBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles replaceBut.Click
        If Notepanel.Visible = True Then noteexitBut_Click(Nothing, Nothing)
        picturePanel.Visible = False

        ' The form's fields are copied into the order record and saved before the customer list
        ' opens. The list is opened with newinvtag = 2 and custlisttype = 2, and this form is
        ' hidden.
        fillOrderRecToSave()
        saveOrder(Pre, InvNumber)
        newinvtag = 2
        subfind = 0
        custlisttype = 2
        custForm.Show()
        Me.Hide()
    End Sub

    Private Sub namebox_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles namebox.MouseClick, EditTopPanel.MouseClick, FilledCk.MouseClick, OrdCk.MouseClick, firstBox.MouseClick, contactBox.MouseClick, RetDoneCk.MouseClick, PhBox.MouseClick, CityBox.MouseClick, addBox.MouseClick, PostBox.MouseClick, MobBox.MouseClick, FaxBox.MouseClick, MainAddCk.MouseClick, DeliveryCk.MouseClick, OrdBox.MouseClick, CodeBox.MouseClick, SpareBox.MouseClick, CrDateBox.MouseClick, STaxBox.MouseClick, jobBox.MouseClick, TermBox.MouseClick, AgeBox.MouseClick, YearBox.MouseClick, MonBox.MouseClick, DayBox.MouseClick, StaffBox.MouseClick, YesEmailedCk.MouseClick, YesPrintedCk.MouseClick, ReturnCk.MouseClick
        ' In InvMode 0, clicking any header field or checkbox switches the form to edit mode, then
        ' returns focus to the clicked control.
        If InvMode = 0 Then
            editBut_Click(sender, e)
            sender.focus()
        End If
    End Sub
End Class
