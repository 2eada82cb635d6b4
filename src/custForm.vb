''' <summary>
''' The supplier list. custlisttype 1 starts a new order for the picked supplier, 2 puts the
''' picked supplier on the current order, 3 only sets custrecnum (0 when cancelled).
''' </summary>
Public Class custForm

    ' The window custForm was opened from for a new order, shown again on Exit.
    Private origin As Form

    Private Sub custForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        ' Mono's ShowDialog disables every open form, this one too when it was shown before.
        Me.Enabled = True
        If custlisttype = 3 Then custrecnum = 0
        If custlisttype = 0 Then
            ' Back from the exit of the order made here (invreturn 2): the list is for new orders again.
            custlisttype = 1
            If TypeOf origin Is ordTopForm Then origin = ordform
        ElseIf custlisttype = 1 Then
            origin = Nothing
            For Each f As Form In Application.OpenForms
                If f IsNot Me AndAlso f.Visible Then
                    If TypeOf f Is ordTopForm OrElse origin Is Nothing OrElse (TypeOf f Is listForm And TypeOf origin Is ordForm) Then origin = f
                End If
            Next
        End If
        Select Case custlisttype
            Case 1 : TopLabel.Text = "Pick the Supplier for a New Order"
            Case 2 : TopLabel.Text = "Pick the Supplier to put on Order " & Trim(Pre) & InvNumber.ToString
            Case Else : TopLabel.Text = "Pick the Supplier to list Orders for"
        End Select

        ' Suppliers are reread so that ones added by the other programs show.
        LoadAll("SNamedata.bw1", custaray0, custendi, custln)
        CustList.BeginUpdate()
        CustList.Items.Clear()
        For n As Integer = 1 To custendi
            If Trim(custaray0(n).name0 & "") = "" Or Asc(custaray0(n).name0 & " ") = 0 Then Continue For
            Dim it As New ListViewItem(Trim(custaray0(n).name0))
            it.SubItems.Add(n.ToString)
            it.SubItems.Add(Trim(custaray0(n).first0))
            it.SubItems.Add(Trim(custaray0(n).contact0))
            it.SubItems.Add(Trim(custaray0(n).city0))
            it.SubItems.Add(Trim(custaray0(n).ph0))
            it.Tag = n
            CustList.Items.Add(it)
        Next
        CustList.EndUpdate()
        If CustList.Items.Count > 0 Then
            CustList.Items(0).Selected = True
            CustList.Items(0).Focused = True
        End If
        CustList.Select()
    End Sub

    Private Sub CustList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CustList.DoubleClick
        SelectBut_Click(sender, e)
    End Sub

    Private Sub SelectBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectBut.Click
        If CustList.SelectedItems.Count = 0 Then Beep() : Exit Sub
        Dim acc As Integer = CustList.SelectedItems(0).Tag

        If custlisttype = 3 Then
            custrecnum = acc
            Me.Close()
            Exit Sub
        End If

        If custlisttype = 1 Then
            Pre = Trim(CompSetup0.ordprefix0)
            If Pre = "" Then Pre = "A"
            FindEmptyOrder(Pre & "OrdTop.iv4", 0, InvNumber, IvTopLn)
            If InvNumber = 0 Then
                MsgBox("Order max size is set to " & AllSetup0.OrdPerBook0 & Chr(13) & "And Order book " & Pre & " is Full!" & Chr(13) & "Please change Book Prefix first.", 16)
                Exit Sub
            End If
            cleanInvTop(IvTopRec0)
            For n As Integer = 1 To 80
                cleanInvline(ivlist0(n))
                cleanInvline(IvListOrig0(n))
            Next
            SupplierToOrder(acc)
            IvTopRec0.Stat0 = "N"
            IvTopRec0.IDay0 = dateday0
            IvTopRec0.IMonth0 = datemonth0
            IvTopRec0.IYear0 = dateyear0
            IvTopRec0.crdate0 = dateyear0 & datemonth0 & dateday0
            IvTopRec0.time0 = Format(Now, "HH:mm")
            IvTopRec0.Staff0 = "01"
            IvTopRec0.printStat0 = "0"
            IvTopRec0.sentEmail0 = "0"
            IvTopRec0.locktag0 = "0"
            IvTopRec0.doctag0 = "0"
            IvTopRec0.PartPaid0 = "0.00"
            IvTopRec0.PageLen0 = "0"
            IvTopRec0.Page2recnum0 = "0"
            saveOrder(Pre, InvNumber)
            newinvtag = 1
            ' The order screen's exit comes back to this list (invreturn 2).
            invreturn = 2
        Else
            ' Replace supplier: the order keeps its number, lines and status.
            SupplierToOrder(acc)
            saveOrder(Pre, InvNumber)
            newinvtag = 2
        End If
        custlisttype = 0
        ordTopForm.Show()
        Me.Hide()
    End Sub

    ''' <summary>Copies supplier acc's details into the order header.</summary>
    Private Sub SupplierToOrder(ByVal acc As Integer)
        With custaray0(acc)
            IvTopRec0.name0 = .name0
            IvTopRec0.first0 = .first0
            IvTopRec0.contact0 = .contact0
            IvTopRec0.add0 = .add0
            IvTopRec0.city0 = .city0
            IvTopRec0.post0 = .post0
            IvTopRec0.Dadd0 = .Dadd0
            IvTopRec0.Dcity0 = .Dcity0
            IvTopRec0.Dpost0 = .Dpost0
            IvTopRec0.ph0 = .ph0
            IvTopRec0.fax0 = .fax0
            IvTopRec0.MOB0 = .MOB0
            IvTopRec0.taxnum0 = .taxnum0
            IvTopRec0.term0 = .term0
            IvTopRec0.md0 = .md0
        End With
        IvTopRec0.Actnum0 = Format(acc, "00000")
        IvTopRec0.add2tag0 = "0"
    End Sub

    Private Sub ExitBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitBut.Click
        If Me.Modal Then
            custrecnum = 0
            Me.Close()
            Exit Sub
        End If
        If custlisttype = 2 Then
            ordTopForm.Show()
        ElseIf origin IsNot Nothing AndAlso Not origin.IsDisposed Then
            origin.Show()
        Else
            ordform.Show()
        End If
        custlisttype = 0
        Me.Hide()
    End Sub

    Private Sub custForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing the window is Exit; the form is kept for the next time.
        If Not Me.Modal And e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            ExitBut_Click(sender, e)
        End If
    End Sub

End Class
