Imports VB = Microsoft.VisualBasic
Partial Public Class listForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes one highlighted order. It checks the pin if one is set, loads the order and asks for
    ''' confirmation. It can optionally reverse stock, then blanks every line and the header, marks
    ''' the record as deleted and saves it back under the same folder and number, so the record slot
    ''' is kept rather than removed.
    ''' </summary>
    Private Sub delInvBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles delInvBut.Click ' Delete form listing form

        Listall.Select()
        ' A nonzero pin setting puts deletion behind the password dialog. The password is preset
        ' to 12 before the dialog opens, and the handler stops if the dialog leaves it at 0.
        If Val(Trim(pinSetup0.pinChange0)) <> 0 Then
            PasswordForm.Label2.Text = "Bizz Wizz Change Pin"

            password = 12
            PasswordForm.ShowDialog()
            Me.BringToFront()
            If password = 0 Then
                Exit Sub
            End If
        End If

        ' The prefix is kept for reloading the OrdTop.iv4 file if the user declines the delete.
        Pre = CompSetup0.ordprefix0

        If Listall.Items.Count() = 0 Then
            MsgBox("No Items In List ", MsgBoxStyle.Critical, "Order list ")
            Exit Sub
        End If

        If Listall.SelectedIndices.Count = 0 Then
            MsgBox("A Reccord Was Not Selected", MsgBoxStyle.Critical, "Order list ")
            Exit Sub
        End If

        If Listall.SelectedIndices.Count > 1 Then
            MsgBox("More then one Order was Highlighted please reselect!", MsgBoxStyle.Critical, "Order list ")
            Exit Sub
        End If

        ' IvAray0 is 1-based while list indices start at 0, so selecting the third row gives index
        ' 2 and reads IvAray0(3).
        listallindex = Listall.SelectedIndices(0)
        listallnum = listallindex + 1
        Dim OrderNumber As Integer = CInt(Val(IvAray0(listallnum).recordnum0))
        Dim OrderFolder As String = IvAray0(listallnum).IPre0
        ' The confirmation text reads IvTopRec0, so the order must be loaded before the prompt.
        loadOrder(OrderFolder, OrderNumber)


        ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
        If MsgBox("Do you wish to DELETE this Order" & vbCr _
                  & OrderFolder & OrderNumber.ToString() & "  " & Trim(IvTopRec0.name0) & vbCr _
                  & Trim(IvTopRec0.add0) & vbCr & Trim(IvTopRec0.city0) & vbCr & Format(Val(IvTopRec0.invTotal0), "c"), MsgBoxStyle.DefaultButton2 +
                  MsgBoxStyle.YesNo + MsgBoxStyle.Question, "DELETE ORDER") = MsgBoxResult.No Then

            ' On No, the top record file is reloaded and either the scan sound plays or a plain
            ' beep sounds, depending on the sound setting.
            loadone(Pre & "OrdTop.iv4", InvEndi, 1, 0, IvTopLn)
            If CompSetup0.Osoundoff0 <> "1" Then
                ' A missing or unplayable wav file raises no error here, and the handler exits
                ' straight after.
                On Error Resume Next
                Dim player As New System.Media.SoundPlayer("poscans.wav")
                player.Play()
            Else
                Beep()
            End If
            Exit Sub

        End If

        'adjust stock
        J = MsgBox("Do you wish to remove Stock changes form this form", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Order")

        ' All 80 line slots are processed. Clearing each line and copying it to IvListOrig0 means
        ' the saved order has no lines left.
        For I = 1 To 80

            If J = MsgBoxResult.Yes Then
                ' Stat0 is read here, before the header is reset to "P" below, so stock is
                ' reversed using the order's real status.
                AdjustStockAndSales(ivlist0(I), IvTopRec0.Stat0, 0, 0, 0) ' take away from sold and add to stock
            End If
            cleanInvline(ivlist0(I))
            IvListOrig0(I) = ivlist0(I)

        Next I

        cleanInvTop(IvTopRec0)
        ' The name is padded to a fixed width: 11 characters of marker plus 29 spaces gives 40.
        IvTopRec0.name0 = "* DELETED *" & Space(29)
        IvTopRec0.Actnum0 = "00001"
        IvTopRec0.Stat0 = "P"
        IvTopRec0.IPre0 = OrderFolder


        saveOrder(OrderFolder, OrderNumber)
        ' The deleted header replaces the cached list entry, but its ArayRecNum0 is saved first
        ' and restored after the copy, so the entry keeps its position number.
        Rub = IvAray0(listallnum).ArayRecNum0
        IvAray0(listallnum) = IvTopRec0
        IvAray0(listallnum).ArayRecNum0 = Rub
        Listall.Refresh()


    End Sub


    Private Sub PHBox_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PHBox.MouseDoubleClick, Mobbox.MouseDoubleClick
        ' Dials the number shown in whichever phone box was double-clicked, using the COM port and
        ' baud rate from the pin setup.
        DialComPort(Trim(pinSetup0.PhComPort0), Trim(pinSetup0.PhBaudRate0), sender.text)
    End Sub

    ''' <summary>
    ''' These three handlers make the type boxes mutually exclusive, and each one also clears
    ''' FormAllCk.
    ''' </summary>
    Private Sub IvCk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IvCk.Click
        IvCk.Checked = True
        LaybuyCk.Checked = False
        FormAllCk.Checked = False
        PandACk.Checked = False

    End Sub

    Private Sub LaybuyCk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LaybuyCk.Click
        IvCk.Checked = False
        LaybuyCk.Checked = True
        FormAllCk.Checked = False
        PandACk.Checked = False

    End Sub

    Private Sub PandACk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PandACk.Click
        IvCk.Checked = False
        LaybuyCk.Checked = False
        FormAllCk.Checked = False
        PandACk.Checked = True

    End Sub

    Private Sub bookBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bookBox.Leave
        Dim J As Integer

        ' The text is uppercased and only letters and digits are kept, so " ab-1 " becomes "AB1".
        ' It is stored with a trailing space and written to the setup file only when EnteredBkCk
        ' is ticked.
        agebooks = UCase(Trim(bookBox.Text))
        Dim validString As String = ""
        For I = 1 To Len(agebooks)
            If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789", Mid(agebooks, I, 1)) > 0 Then
                validString = validString & Mid(agebooks, I, 1)
            End If
        Next I
        agebooks = validString
        CompSetup0.ordprelist0 = agebooks & " "

        If EnteredBkCk.Checked = True Then
            saveone("ordSetup" & computer & ".fil", J, 1, 7, compsetupln)
        End If


    End Sub

    Public Sub npaidBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles npaidBut.Click
        '' shows only not paid 

        SalesCk.Checked = True
        FormAllCk.CheckState = System.Windows.Forms.CheckState.Checked
        findBox.Text = ""
        NotPaidCk_Click(Nothing, Nothing)
        OkTopBut_Click(Nothing, Nothing)
        FormAllCk.CheckState = System.Windows.Forms.CheckState.Checked
        PayAllCk_Click(Nothing, Nothing)

    End Sub

    Private Sub paidBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles paidBut.Click ' shows all paid
        SalesCk.Checked = True
        FormAllCk.CheckState = System.Windows.Forms.CheckState.Checked
        findBox.Text = ""
        PaidCk_Click(Nothing, Nothing)
        OkTopBut_Click(Nothing, Nothing)
        FormAllCk.CheckState = System.Windows.Forms.CheckState.Checked
        PayAllCk_Click(Nothing, Nothing)

    End Sub

    Private Sub AllBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AllBut.Click ' Show all PAID A N D NOT PAID

        SalesCk.Checked = True
        FormAllCk.CheckState = System.Windows.Forms.CheckState.Checked
        findBox.Text = ""
        ' Here PayAllCk_Click runs before the query, so it sets the payment filter for this list.
        PayAllCk_Click(Nothing, Nothing)
        OkTopBut_Click(Nothing, Nothing)

    End Sub

    Private Sub PABut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PABut.Click
        'Purchases and Ageings
        SalesCk.Checked = True
        ' PandACk_Click clears FormAllCk, which is ticked again only after the query has run.
        PandACk_Click(Nothing, Nothing)
        PayAllCk_Click(Nothing, Nothing)
        findBox.Text = ""
        OkTopBut_Click(Nothing, Nothing)
        FormAllCk.CheckState = System.Windows.Forms.CheckState.Checked

    End Sub

    Private Sub savebookBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles savebookBut.Click
        Dim J As Integer

        ' The checks run in order, so if several boxes are ticked the last one wins. If none is
        ' ticked, the previous book type is saved unchanged.
        If BookAllCk.Checked = True Then
            CompSetup0.listbooktype0 = "0"
        End If
        If CurrentBkCk.Checked = True Then
            CompSetup0.listbooktype0 = "1"
        End If
        If EnteredBkCk.Checked = True Then
            CompSetup0.listbooktype0 = "2"
        End If
        saveone("ordSetup" & computer & ".fil", J, 1, 7, compsetupln)

    End Sub

End Class
